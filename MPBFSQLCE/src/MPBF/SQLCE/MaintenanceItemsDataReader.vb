Option Strict Off

Imports Deklarit.Data

Namespace MPBF.SQLCE
''' <summary>
''' Index/Key DataReader functionality for business object MaintenanceItem.
''' </summary>
Public Class MaintenanceItemsDataReader : Implements IDisposable


    Private scmdbuf As String
    Private m_Disposed As Boolean

    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmMaintenanceItemsSelect5 As ReadWriteCommand
    Private MaintenanceItemsSelect5 As IDataReader

    ''' <summary>
    ''' Each Open call builds a new DataStore and clears m_Disposed, so an instance can be opened
    ''' again after Dispose.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()

        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    ''' <summary>
    ''' Datareader for all MaintenanceItems
    ''' </summary>
    Public Function Open() As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmMaintenanceItemsSelect5 = connDefault.GetNewCommand("SELECT TM1.[MaintenanceItemID], TM1.[MaintenanceItemDescription], " & "TM1.[AppComponent], TM1.[MaintenanceItemDescriptionLong] FROM [MaintenanceItems] TM1 ORDER BY TM1.[MaintenanceItemID] ", False)
        ' CloseConnection ties the connection to the returned reader, so the caller closing the
        ' reader also closes the connection.
        MaintenanceItemsSelect5 = cmMaintenanceItemsSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return MaintenanceItemsSelect5

    End Function
    Public Function OpenByMaintenanceItemID(maintenanceItemID As Int32) As IDataReader
        init_reader()


        connDefault = dsDefault.GetReadWriteConnection()
        cmMaintenanceItemsSelect5 = connDefault.GetNewCommand("SELECT TM1.[MaintenanceItemID], TM1.[MaintenanceItemDescription], " & "TM1.[AppComponent], TM1.[MaintenanceItemDescriptionLong] FROM [MaintenanceItems] TM1 WHERE " & "TM1.[MaintenanceItemID] = ? ORDER BY TM1.[MaintenanceItemID] ", False)
        ' The positional parameter is added only when the command has none, so SetParameter(0)
        ' fills exactly one ? slot.
        If cmMaintenanceItemsSelect5.IDbCommand.Parameters.Count = 0 Then
            cmMaintenanceItemsSelect5.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("MaintenanceItemID", SqlDbType.Int))
        End If
        cmMaintenanceItemsSelect5.SetParameter(0, maintenanceItemID)

        MaintenanceItemsSelect5 = cmMaintenanceItemsSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return MaintenanceItemsSelect5

    End Function


    ''' <exclude>
    ''' </exclude>	
    Public Sub Dispose() Implements IDisposable.Dispose

        ' The flag is set before anything is closed, so a second Dispose or Close does nothing,
        ' even if the first one threw partway through.
        If Not Me.m_Disposed Then
            Me.m_Disposed = True
            ' The nested Finally blocks make sure the connection close and the data store disposal
            ' still run if closing the reader throws.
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

    ''' <exclude>
    ''' </exclude>
    Protected Sub Cleanup()
        ' reader classes do not have a Save() and thus do not need a Sync()
        ' but user may still reference this method
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ''' <exclude>
    ''' Initialize global variables
    ''' </exclude>
    Private Sub Initialize()

        ' Re-initialize all public instance variables to avoid
        ' any run-time value retention (such as in an ASP.NET
        ' class that is not completely destroyed between calls to
        ' the web application).  Note that public static (Shared)
        ' variables are not cleared by this.
        Me.m_Disposed = False

        ' Initialize all instance variables
        Me.scmdbuf = String.Empty

    End Sub

End Class

End Namespace
