' Opens forward-only readers over the Titles table's TitleGUID and Title columns, sorted by
' TitleGUID, either for all rows or for one GUID. Each Open call first runs init_reader, which
' disposes any earlier reader, connection and data store and builds a new DataStore. The returned
' reader is tied to its connection, so the caller reads it and then calls Close or Dispose to
' release everything.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Deklarit.Data

Namespace MPBF.SQL
Public Class TitlesDataReader
  Implements IDisposable

  Private scmdbuf As String
  Private m_Disposed As Boolean

  Private dsDefault As DataStore
  Private connDefault As ReadWriteConnection
  Private cmTitlesSelect5 As ReadWriteCommand
  Private TitlesSelect5 As IDataReader


  Private Sub init_reader()

    ' Releases the previous reader, connection and store before the field is replaced.
    If dsDefault IsNot Nothing Then Dispose()
    Me.Initialize()
    dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

    m_Disposed = False

  End Sub

  Function Open() As IDataReader

    init_reader()

    connDefault = dsDefault.GetReadWriteConnection()
    cmTitlesSelect5 = connDefault.GetCommand("SELECT TM1.[TitleGUID], TM1.[Title] FROM [Titles] TM1 WITH (NOLOCK) ORDER BY TM1.[TitleGUID] ", False)
    ' With CloseConnection, closing the reader also closes its connection.
    TitlesSelect5 = cmTitlesSelect5.ExecuteReader(CommandBehavior.CloseConnection)

    Return TitlesSelect5

  End Function

  Function OpenByTitleGUID(ByVal titleGUID As Guid) As IDataReader

    init_reader()

    connDefault = dsDefault.GetReadWriteConnection()
    cmTitlesSelect5 = connDefault.GetCommand("SELECT TM1.[TitleGUID], TM1.[Title] FROM [Titles] TM1 WITH (NOLOCK) WHERE TM1.[TitleGUID] = @TitleGUID ORDER BY TM1.[TitleGUID] ", False)
    ' The parameter is added only when the command has none, so index 0 in SetParameterGuid refers
    ' to @TitleGUID.
    If cmTitlesSelect5.IDbCommand.Parameters.Count = 0 Then
      cmTitlesSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TitleGUID", DbType.Guid))
    End If
    cmTitlesSelect5.SetParameterGuid(0, titleGUID)
    TitlesSelect5 = cmTitlesSelect5.ExecuteReader(CommandBehavior.CloseConnection)

    Return TitlesSelect5

  End Function

  Sub Dispose() Implements IDisposable.Dispose

    If Not m_Disposed Then
      ' Set first so that repeated Dispose or Close calls do nothing.
      m_Disposed = True

      ' The nested Finally blocks still close the connection and dispose the store if an earlier
      ' close throws.
      Try
        If TitlesSelect5 IsNot Nothing Then TitlesSelect5.Close()
      Finally
        Try
          If connDefault IsNot Nothing Then connDefault.Close()
        Finally
          Me.Cleanup()
        End Try
      End Try
    End If

  End Sub

  Sub Close()

    Me.Dispose()

  End Sub

#Region "Private and protected"

  'Disposes the data store used by the data reader class.
  Protected Sub Cleanup()

    If dsDefault IsNot Nothing Then dsDefault.Dispose()

  End Sub

  'initialize class
  Private Sub Initialize()

    m_Disposed = False

    scmdbuf = ""

  End Sub


#End Region

End Class
End Namespace
