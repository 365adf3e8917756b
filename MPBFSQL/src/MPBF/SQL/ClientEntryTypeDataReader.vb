' Reads ClientEntryType rows, either all of them or the one matching a given ID, ordered by ID,
' and hands back a forward-only data reader. Each Open call first releases any earlier reader,
' connection and data store. It then builds a fresh DataStore from the configured connection
' string and runs the select without taking shared locks. The reader uses CloseConnection, so
' closing it also closes its connection. Call Dispose or Close once the rows are read.
Imports System
Imports System.Data
Imports Deklarit.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common

Namespace MPBF.SQL
Public Class ClientEntryTypeDataReader
    Implements IDisposable
#Region " Private/Protected Members "

    Private scmdbuf As String
    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmClientEntryTypeSelect5 As ReadWriteCommand
    Private ClientEntryTypeSelect5 As IDataReader



    ''' <summary>
    ''' Dispose runs before Initialize so that calling Open again on the same instance releases the
    ''' previous reader and store. m_Disposed is then cleared so that a later Dispose does its work
    ''' again.
    ''' </summary>
    Private Sub init_reader()
        Dispose()
        Initialize()
        dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler(), _
                "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

#End Region

#Region " CRUD "

    Public Function Open() As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection

        cmClientEntryTypeSelect5 = connDefault.GetCommand("SELECT TM1.[ClientEntryTypeID], TM1.[ClientEntryType] FROM [ClientEntryType] TM1 WITH (NOLOCK) ORDER BY TM1.[ClientEntryTypeID] ", False)
        ClientEntryTypeSelect5 = cmClientEntryTypeSelect5.ExecuteReader(Data.CommandBehavior.CloseConnection)

        Return ClientEntryTypeSelect5
    End Function

    Public Function OpenByClientEntryTypeID(ByVal clientEntryTypeID As Integer) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection

        cmClientEntryTypeSelect5 = connDefault.GetCommand("SELECT TM1.[ClientEntryTypeID], TM1.[ClientEntryType] FROM [ClientEntryType] TM1 WITH (NOLOCK) WHERE TM1.[ClientEntryTypeID] = @ClientEntryTypeID ORDER BY TM1.[ClientEntryTypeID] ", False)
        ' The parameter is added only when the command has none, so a reused command never gets a
        ' duplicate @ClientEntryTypeID.
        If (cmClientEntryTypeSelect5.IDbCommand.Parameters.Count = 0) Then
            cmClientEntryTypeSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", Data.DbType.Int32))
        End If
        cmClientEntryTypeSelect5.SetParameter(0, clientEntryTypeID)
        ClientEntryTypeSelect5 = cmClientEntryTypeSelect5.ExecuteReader(Data.CommandBehavior.CloseConnection)

        Return ClientEntryTypeSelect5
    End Function


#End Region

#Region " Public Methods "

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeat calls do nothing. The nested Finally blocks still close the
        ' connection and dispose the store if closing the reader throws.
        If (Not m_Disposed) Then
            m_Disposed = True
            Try
                If ClientEntryTypeSelect5 IsNot Nothing Then ClientEntryTypeSelect5.Close()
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
#End Region

#Region " Protected Methods "

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
#End Region

#Region " Private Methods "

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub

#End Region

End Class
End Namespace
