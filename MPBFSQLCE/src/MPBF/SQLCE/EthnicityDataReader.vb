' Opens forward-only readers over the Ethnicity table in a SQL Server Compact store, returning
' either all rows or only those matching one GUID, in GUID order. Each open first releases any
' still-open earlier reader, connection and store, then builds a new store from the configured
' connection string. The caller reads the returned reader, then calls Close or Dispose to release
' the reader, connection and store in that order.
Imports Microsoft.VisualBasic
Imports Deklarit.Data
Imports System.Data.SqlServerCe
Imports vellaLix.MPBF
Imports DeklaritLibrarySqlServerCe
Namespace MPBF.SQLCE
Public Class EthnicityDataReader
    Implements System.IDisposable

    Private scmdbuf As String
    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmEthnicitySelect4 As ReadWriteCommand
    Private EthnicitySelect4 As IDataReader

    Public Sub New()
        MyBase.New()
    End Sub

    Private Sub init_reader()
        ' Reusing one instance disposes the earlier reader and connection, so a reader returned by
        ' an earlier call stops working.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub
    Public Function Open() As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmEthnicitySelect4 = connDefault.GetNewCommand("SELECT TM1.[EthnicityGUID], TM1.[Ethnicity] FROM [Ethnicity] TM1 " & "ORDER BY TM1.[EthnicityGUID] ", False)
        ' CloseConnection makes closing the reader also close its connection.
        EthnicitySelect4 = cmEthnicitySelect4.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        Return EthnicitySelect4
    End Function
    Public Function OpenByEthnicityGUID(ByVal ethnicityGUID As Guid) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmEthnicitySelect4 = connDefault.GetNewCommand("SELECT TM1.[EthnicityGUID], TM1.[Ethnicity] FROM [Ethnicity] TM1 " & "WHERE TM1.[EthnicityGUID] = ? " & "ORDER BY TM1.[EthnicityGUID] ", False)
        ' The parameter is added only when the command has none, so the positional ? is always
        ' bound at index 0.
        If cmEthnicitySelect4.IDbCommand.Parameters.Count = 0 Then
            cmEthnicitySelect4.IDbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmEthnicitySelect4.SetParameterGuid(0, ethnicityGUID)
        EthnicitySelect4 = cmEthnicitySelect4.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        Return EthnicitySelect4
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_Disposed = False Then
            m_Disposed = True
            ' The nested Try/Finally blocks still close the connection and dispose the store when
            ' closing the reader throws.
            Try
                If EthnicitySelect4 IsNot Nothing Then EthnicitySelect4.Close()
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

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""

    End Sub

End Class
End Namespace
