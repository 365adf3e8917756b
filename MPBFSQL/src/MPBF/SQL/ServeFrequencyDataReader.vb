' Opens forward-only readers over the ServeFrequency table, returning either every row or the row
' matching one ID, ordered by ID and read without shared locks. Each Open call first releases
' whatever the previous call left open, then builds a fresh DataStore from
' Configuration.ConnectionString. The caller consumes the returned reader and then calls Dispose
' or Close.
Imports Deklarit.Data

Namespace MPBF.SQL

Public Class ServeFrequencyDataReader
    Implements IDisposable

    Private scmdbuf As String
    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmServeFrequencySelect5 As ReadWriteCommand
    Private ServeFrequencySelect5 As IDataReader

    Public Sub New()
        MyBase.New()
    End Sub

    Private Sub init_reader()
        ' Reusing the object releases the prior reader, connection and store before new ones
        ' replace them.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Public Function Open() As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmServeFrequencySelect5 = connDefault.GetCommand( _
        "SELECT " & _
        "TM1.[ServeFrequencyID], " & _
        "TM1.[ServeFrequency], " & _
        "TM1.[ServeFrequencyNumeric] " & _
        "FROM [ServeFrequency] TM1 WITH (NOLOCK) " & _
        "ORDER BY TM1.[ServeFrequencyID] " _
        , False)
        ' CloseConnection ties the connection to the reader, so closing the reader also closes the
        ' connection.
        ServeFrequencySelect5 = cmServeFrequencySelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return ServeFrequencySelect5
    End Function

    Public Function OpenByServeFrequencyID(ByVal serveFrequencyID As Integer) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmServeFrequencySelect5 = connDefault.GetCommand( _
        "SELECT " & _
        "TM1.[ServeFrequencyID], " & _
        "TM1.[ServeFrequency], " & _
        "TM1.[ServeFrequencyNumeric] " & _
        "FROM [ServeFrequency] TM1 WITH (NOLOCK) " & _
        "WHERE TM1.[ServeFrequencyID] = @ServeFrequencyID " & _
        "ORDER BY TM1.[ServeFrequencyID] " _
        , False)
        ' Adds @ServeFrequencyID only when the command carries no parameters, so it is never added
        ' twice.
        If cmServeFrequencySelect5.IDbCommand.Parameters.Count = 0 Then
            cmServeFrequencySelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ServeFrequencyID", DbType.Int32))
        End If
        ' Position 0 is the single @ServeFrequencyID parameter; an ID with no match yields an
        ' empty reader.
        cmServeFrequencySelect5.SetParameter(0, serveFrequencyID)
        ServeFrequencySelect5 = cmServeFrequencySelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return ServeFrequencySelect5
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag turns repeated Dispose or Close calls into no-ops until init_reader resets it.
        If Not m_Disposed Then
            m_Disposed = True
            ' The nested Finally blocks still close the connection and dispose the store if
            ' closing the reader throws.
            Try
                If ServeFrequencySelect5 IsNot Nothing Then ServeFrequencySelect5.Close()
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
