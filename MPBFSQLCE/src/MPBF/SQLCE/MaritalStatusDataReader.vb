' Opens forward-only readers over the MaritalStatus table in a SQL Server Compact database,
' returning either every row or only the row matching one GUID, sorted by GUID. Each open call
' first releases any earlier reader, connection and data store, then builds a fresh store and
' connection, so one instance holds at most one live reader. Callers must call Dispose or Close
' when done, and the reader runs with CommandBehavior.CloseConnection, so closing it also closes
' its connection.
Namespace MPBF.SQLCE
Public Class MaritalStatusDataReader
    Implements IDisposable


    Dim scmdbuf As String
    Dim m_Disposed As Boolean
    Dim dsDefault As Deklarit.Data.DataStore
    Dim connDefault As Deklarit.Data.ReadWriteConnection
    Dim cmMaritalStatusSelect4 As Deklarit.Data.ReadWriteCommand
    Dim MaritalStatusSelect4 As IDataReader

    Sub New()
    End Sub

    Private Sub init_reader()
        ' Reopening releases the previous reader, connection and store before replacing them,
        ' while a first call skips this because dsDefault is still Nothing.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Public Function Open() As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        Dim str As String = "SELECT TM1.[MaritalStatusGUID], TM1.[MaritalStatus] FROM [MaritalStatus] TM1 ORDER BY TM1.[MaritalStatusGUID] "
        cmMaritalStatusSelect4 = connDefault.GetNewCommand(str, False)
        MaritalStatusSelect4 = cmMaritalStatusSelect4.ExecuteReader(CommandBehavior.CloseConnection)
        Return MaritalStatusSelect4

    End Function

    Public Function OpenByMaritalStatusGUID(maritalStatusGUID As System.Guid) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        Dim str As String = "SELECT TM1.[MaritalStatusGUID], TM1.[MaritalStatus] FROM [MaritalStatus] TM1 WHERE TM1.[MaritalStatusGUID] = ? ORDER BY TM1.[MaritalStatusGUID] "
        cmMaritalStatusSelect4 = connDefault.GetNewCommand(str, False)
        ' The GUID parameter is added only when the command has none, so SetParameterGuid can fill
        ' index 0.
        If (cmMaritalStatusSelect4.IDbCommand.Parameters.Count = 0) Then
            cmMaritalStatusSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
        End If
        cmMaritalStatusSelect4.SetParameterGuid(0, maritalStatusGUID)
        MaritalStatusSelect4 = cmMaritalStatusSelect4.ExecuteReader(CommandBehavior.CloseConnection)
        Return MaritalStatusSelect4

    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag turns repeated Dispose or Close calls into no-ops until the next open resets
        ' it.
        If Not (m_Disposed) Then
            m_Disposed = True
            ' Nested Finally blocks let the connection close and store disposal run even if
            ' closing the reader throws.
            Try
                If MaritalStatusSelect4 IsNot Nothing Then MaritalStatusSelect4.Close()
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
        Me.Dispose()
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
