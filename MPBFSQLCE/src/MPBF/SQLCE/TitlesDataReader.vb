' Runs SQL Server CE queries on the Titles table and returns a live reader ordered by TitleGUID,
' for all rows or for one GUID. Each Open call first releases any earlier store, connection and
' reader. It then builds a new DataStore from the configured connection string and transaction
' slot. The caller reads from the returned reader and must then call Close or Dispose to release
' everything.
Imports System.Data

Namespace MPBF.SQLCE
Public Class TitlesDataReader
  Implements IDisposable

  Private scmdbuf As String
  Private m_Disposed As Boolean

  Private dsDefault As Deklarit.Data.DataStore

  Private connDefault As Deklarit.Data.ReadWriteConnection
  Private cmTitlesSelect4 as Deklarit.Data.ReadWriteCommand
  Private TitlesSelect4 As System.Data.IDataReader

  Public Sub New()
  End Sub

  Private Sub init_reader()
    ' Reopening the same instance releases the previous resources first. If they were already
    ' disposed, the flag makes Dispose do nothing, and Initialize then clears the flag.
    If dsDefault IsNot Nothing Then Dispose()
    Initialize()

    dsDefault = New Deklarit.Data.DataStore( _
      New Deklarit.Data.SqlCeHandler(), _
      Configuration.ConnectionString, _
      DeklaritTransaction.TransactionSlotName)

    m_Disposed = False
  End Sub

  Public Function Open() As System.Data.IDataReader
    init_reader()

    connDefault = dsDefault.GetReadWriteConnection()

    cmTitlesSelect4 = connDefault.GetNewCommand( _
      "SELECT TM1.[TitleGUID], " + _
      "TM1.[Title] " + _
      "FROM [Titles] TM1 " + _
      "ORDER BY TM1.[TitleGUID] " _
      , _
      False)
    ' CloseConnection ties the connection's lifetime to the returned reader, so closing the reader
    ' also closes the connection.
    TitlesSelect4 = cmTitlesSelect4.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    Return TitlesSelect4
  End Function
  Public Function OpenByTitleGUID( _
   ByVal titleGUID As System.Guid) As System.Data.IDataReader

    init_reader()

    connDefault = dsDefault.GetReadWriteConnection()

    cmTitlesSelect4 = connDefault.GetNewCommand( _
      "SELECT TM1.[TitleGUID], " + _
      "TM1.[Title] " + _
      "FROM [Titles] TM1 " + _
      "WHERE TM1.[TitleGUID] = ? " + _
      "ORDER BY TM1.[TitleGUID] " _
      , _
      False)
    ' The parameter is added only when the command has none, so the single ? binds to index 0
    ' below.
    If cmTitlesSelect4.IDbCommand.Parameters.Count = 0 Then
      cmTitlesSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("TitleGUID", System.Data.SqlDbType.UniqueIdentifier))
    End If
    cmTitlesSelect4.SetParameterGuid(0, titleGUID)
    TitlesSelect4 = cmTitlesSelect4.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
    Return TitlesSelect4
  End Function

  Public Sub Dispose() Implements IDisposable.Dispose
    ' The flag makes repeated Dispose or Close calls do nothing.
    If m_Disposed = False Then
      m_Disposed = True
      ' Nested Finally blocks make sure the connection and the store are still released if closing
      ' the reader throws.
      Try
        If TitlesSelect4 IsNot Nothing Then TitlesSelect4.Close()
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
