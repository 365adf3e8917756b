' Opens forward-only readers over the Snippets table on SQL Server CE, returning all rows or only
' those matching one SnippetGUID, ordered by SnippetGUID. Each Open call first releases whatever a
' previous call left open, then builds a new DataStore and connection. The reader uses
' CommandBehavior.CloseConnection, so closing it also closes the connection. Close and Dispose
' release the reader, the connection and the store in that order, and each step runs even if an
' earlier one throws.
Option Explicit On 
Imports Deklarit.Data
Imports Deklarit
Imports Deklarit.Utils
Imports vellaLix.BELBENIA
Namespace MPBF.SQLCE
Public Class SnippetsDataReader
  Implements IDisposable
  Private scmdbuf As String
  Private m_Disposed As Boolean
  Private dsDefault As DataStore
  Private Sub init_reader()
     ' A second Open on the same instance closes the earlier reader, connection and store before a
     ' new store replaces them.
     If dsDefault IsNot Nothing Then Dispose()
     Initialize()
    Me.dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    m_Disposed = False
  End Sub
  Public Function Open() As IDataReader
    init_reader()
    Me.connDefault = dsDefault.GetReadWriteConnection()
    Me.cmSnippetsSelect4 = Me.connDefault.GetNewCommand("SELECT TM1.[SnippetGUID], TM1.[SnippetDescription], TM1.[SnippetText] " &
      "FROM [Snippets] TM1" &
      " ORDER BY TM1.[SnippetGUID] ", False)
    Me.SnippetsSelect4 = Me.cmSnippetsSelect4.ExecuteReader(CommandBehavior.CloseConnection)
    Return Me.SnippetsSelect4
  End Function
  Public Function OpenBySnippetGUID(ByVal snippetGUID As System.Guid) As IDataReader
    init_reader()
    Me.connDefault = dsDefault.GetReadWriteConnection()
    Me.cmSnippetsSelect4 = Me.connDefault.GetNewCommand("SELECT TM1.[SnippetGUID], TM1.[SnippetDescription], TM1.[SnippetText] " &
      "FROM [Snippets] TM1" &
      " WHERE TM1.[SnippetGUID] = ?" &
      " ORDER BY TM1.[SnippetGUID] ", False)
    ' The parameter binds by position to the single ? marker, and it is added only while the
    ' command has none.
    If Me.cmSnippetsSelect4.IDbCommand.Parameters.Count = 0 Then
        Me.cmSnippetsSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("SnippetGUID", SqlDbType.UniqueIdentifier))
    End If
    Me.cmSnippetsSelect4.SetParameter(0, snippetGUID)
    Me.SnippetsSelect4 = Me.cmSnippetsSelect4.ExecuteReader(CommandBehavior.CloseConnection)
    Return Me.SnippetsSelect4
  End Function
  Public Sub Dispose() Implements IDisposable.Dispose
    ' Repeated Close or Dispose calls do nothing until init_reader clears the flag on the next
    ' Open.
    If (Not Me.m_Disposed) Then
      m_Disposed = True
      Try
        If Me.SnippetsSelect4 IsNot Nothing Then Me.SnippetsSelect4.Close()
      Finally
        Try
          If Me.connDefault IsNot Nothing Then Me.connDefault.Close()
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
  Private connDefault As ReadWriteConnection
  Private cmSnippetsSelect4 As ReadWriteCommand
  Private SnippetsSelect4 As IDataReader
End Class
End Namespace
