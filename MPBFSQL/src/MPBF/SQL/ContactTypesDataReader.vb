' Opens forward-only readers over the ContactTypes table, either every row or the rows for one
' ContactTypeID, sorted by ContactTypeID and read WITH (NOLOCK). Each Open call first tears down
' any earlier store, connection and reader through init_reader, then builds a fresh DataStore and
' connection. The caller reads the returned reader and then calls Close or Dispose, which releases
' the reader, the connection and the store in that order.
Namespace MPBF.SQL
Public Class ContactTypesDataReader
  Implements IDisposable

  Private scmdbuf As String
  Private m_Disposed As Boolean
  Private dsDefault As Deklarit.Data.DataStore
  Private connDefault As Deklarit.Data.ReadWriteConnection
  Private cmContactTypesSelect5 As Deklarit.Data.ReadWriteCommand
  Private ContactTypesSelect5 As System.Data.IDataReader

  Private Sub init_reader()
    ' Because Dispose never sets dsDefault to Nothing, every Open after the first goes through
    ' Dispose, and the m_Disposed guard turns that call into a no-op if it has already run.
    If dsDefault IsNot Nothing Then Dispose()
    Initialize()
    dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    m_Disposed = False
  End Sub

  Public Function Open() As System.Data.IDataReader
    init_reader()
    connDefault = dsDefault.GetReadWriteConnection
    cmContactTypesSelect5 = connDefault.GetCommand("SELECT " & _
                "TM1.[ContactTypeID], " & _
                "TM1.[ContactType] " & _
                "FROM [ContactTypes] TM1 " & _
                "WITH (NOLOCK) " & _
                "ORDER BY " & _
                "TM1.[ContactTypeID] " _
                , False)
    ' With CloseConnection, closing the returned reader also closes its connection.
    ContactTypesSelect5 = cmContactTypesSelect5.ExecuteReader(CommandBehavior.CloseConnection)
    Return ContactTypesSelect5
  End Function

  Public Function OpenByContactTypeID(ByVal contactTypeID As Int32) As System.Data.IDataReader
    init_reader()
    connDefault = dsDefault.GetReadWriteConnection
    cmContactTypesSelect5 = connDefault.GetCommand("SELECT " & _
                "TM1.[ContactTypeID], " & _
                "TM1.[ContactType] " & _
                "FROM [ContactTypes] TM1 " & _
                "WITH (NOLOCK) " & _
                "WHERE TM1.[ContactTypeID] = @ContactTypeID " & _
                "ORDER BY " & _
                "TM1.[ContactTypeID] " _
                , False)
    ' The parameter is added only when the command has none, so it is not added twice and
    ' SetParameter(0, ...) finds it at index 0.
    If cmContactTypesSelect5.IDbCommand.Parameters.Count = 0 Then
      cmContactTypesSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", DbType.Int32))
    End If
    cmContactTypesSelect5.SetParameter(0, contactTypeID)
    ContactTypesSelect5 = cmContactTypesSelect5.ExecuteReader(CommandBehavior.CloseConnection)
    Return ContactTypesSelect5
  End Function

#Region "IDisposable Support"
  Public Sub Dispose() Implements System.IDisposable.Dispose
    ' This guard makes repeated Close or Dispose calls harmless until init_reader clears the flag.
    If m_Disposed = False Then
      m_Disposed = True
      ' Nested Finally blocks still close the connection and dispose the store if an earlier step
      ' throws.
      Try
        If ContactTypesSelect5 IsNot Nothing Then ContactTypesSelect5.Close()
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
#End Region

#Region "Initialize"

  Private Sub Initialize()
    m_Disposed = False
    scmdbuf = "" ' command buffer cleanup
  End Sub

#End Region

End Class
End Namespace
