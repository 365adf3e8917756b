' Reads rows of the Email table from SQL Server through Deklarit data objects and returns the open
' IDataReader to the caller. Each open method first calls init_reader, which tears down the
' previous reader, connection and data store and builds a new DataStore. It then gets a
' connection, prepares the query and executes it. Because these objects live in fields, the next
' open or Dispose closes a reader already handed out.
Imports System.Data
Imports Deklarit.Data
Imports Deklarit

Namespace MPBF.SQL
Public Class EmailDataReader

  Implements IDisposable

  Private scmdbuf As String
  Private m_Disposed As Boolean


  Private dsDefault As DataStore
  Private connDefault As ReadWriteConnection

  Private cmEmailSelect6 As ReadWriteCommand
  Private EmailSelect6 As IDataReader
    Private Sub init_reader()
        ' A store left by an earlier open is disposed here. Dispose does nothing if it has already
        ' run, since m_Disposed is then True.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    ''' <summary>
    ''' Each open call releases and then replaces the reader, connection and data store, so Dispose
    ''' closes the latest ones.
    ''' </summary>
    Public Function Open() As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()


        cmEmailSelect6 = connDefault.GetCommand("SELECT TM1.[EmailGUID], TM1.[PrimaryEmail], TM1.[EmailAddress], TM1.[ClientGUID] FROM [Email] TM1 WITH (NOLOCK) ORDER BY TM1.[EmailGUID] ", False)

        ' With CloseConnection, closing the returned reader also closes its connection. NOLOCK
        ' reads without shared locks, so rows may include uncommitted changes.
        EmailSelect6 = cmEmailSelect6.ExecuteReader(CommandBehavior.CloseConnection)

        Open = EmailSelect6
    End Function

    Public Function OpenByEmailGUID(ByVal emailGUID As Guid) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()


        cmEmailSelect6 = connDefault.GetCommand("SELECT TM1.[EmailGUID], TM1.[PrimaryEmail], TM1.[EmailAddress], TM1.[ClientGUID] FROM [Email] TM1 WITH (NOLOCK) WHERE TM1.[EmailGUID] = @EmailGUID ORDER BY TM1.[EmailGUID] ", False)

        ' The command may already carry its parameter, so it is added only when the collection is
        ' empty. The GUID is then written into slot 0.
        If cmEmailSelect6.IDbCommand.Parameters.Count = 0 Then
            cmEmailSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EmailGUID", DbType.Guid))
        End If

        cmEmailSelect6.SetParameterGuid(0, emailGUID)
        EmailSelect6 = cmEmailSelect6.ExecuteReader(CommandBehavior.CloseConnection)

        OpenByEmailGUID = EmailSelect6
    End Function

    Public Function OpenByClientGUID(ByVal clientGUID As Guid) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()


        cmEmailSelect6 = connDefault.GetCommand("SELECT TM1.[EmailGUID], TM1.[PrimaryEmail], TM1.[EmailAddress], TM1.[ClientGUID] FROM [Email] TM1 WITH (NOLOCK) WHERE TM1.[ClientGUID] = @ClientGUID ORDER BY TM1.[EmailGUID] ", False)

        If cmEmailSelect6.IDbCommand.Parameters.Count = 0 Then
            cmEmailSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If

        cmEmailSelect6.SetParameterGuid(0, clientGUID)
        EmailSelect6 = cmEmailSelect6.ExecuteReader(CommandBehavior.CloseConnection)

        OpenByClientGUID = EmailSelect6
    End Function


  Public Sub Dispose() Implements System.IDisposable.Dispose
    If Not (m_Disposed) Then

      ' The flag is set before anything is closed, so a repeated call does no work. The nested
      ' Finally blocks still close the connection and dispose the store if closing the reader
      ' throws.
      m_Disposed = True

      Try
          If EmailSelect6 IsNot Nothing Then EmailSelect6.Close()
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
