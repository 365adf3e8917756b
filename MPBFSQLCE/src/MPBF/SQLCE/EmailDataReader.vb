' Opens forward-only readers over the Email table, returning either all rows or the rows matching
' one EmailGUID or one ClientGUID, always ordered by EmailGUID. Each Open method resets state
' through init_reader, takes a read-write connection from a fresh DataStore, builds a command and
' returns its reader. The latest reader, connection and store live in fields, so one instance has
' one live reader at a time. Dispose, or Close, releases them in order: reader, then connection,
' then store.
Imports System
Imports System.Data
Imports System.Data.SqlServerCe

Imports Deklarit.Data
Imports vellaLix.MPBFSQLCE

Namespace MPBF.SQLCE
Public Class EmailDataReader : Implements IDisposable 

  Private scmdbuf As String

  Private m_Disposed As Boolean
  
  Private dsDefault As DataStore
  Private connDefault As ReadWriteConnection
  
  Private cmEmailSelect5 As ReadWriteCommand
    Private EmailSelect5 As IDataReader
  
  Public Sub New()
  
  End Sub
  
  ''' <summary>
  ''' Each Open call first disposes the previous Open's reader, connection and store, then builds a
  ''' new store and clears m_Disposed.
  ''' </summary>
  Private Sub init_reader()
    If dsDefault IsNot Nothing Then Dispose()
    Initialize()
    dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    m_Disposed = False
  End Sub
  
  Public Function Open() As IDataReader
    
    init_reader()
  
    connDefault = dsDefault.GetReadWriteConnection()
    
    cmEmailSelect5 = connDefault.GetNewCommand( _
      "SELECT TM1.[EmailGUID], TM1.[PrimaryEmail], TM1.[EmailAddress], TM1.[ClientGUID] " & _
      "FROM [Email] TM1 " & _
      "ORDER BY TM1.[EmailGUID] " _
      , False)
    
    ' CloseConnection makes closing the returned reader also close its connection, so a caller who
    ' only closes the reader still frees it.
    EmailSelect5 = cmEmailSelect5.ExecuteReader(CommandBehavior.CloseConnection)
    Return EmailSelect5
  End Function    
    
  Public Function OpenByEmailGUID( _
  ByVal emailGUID As Guid _
  ) As IDataReader

    init_reader()
    
    connDefault = dsDefault.GetReadWriteConnection()

    cmEmailSelect5 = connDefault.GetNewCommand( _
      "SELECT TM1.[EmailGUID], TM1.[PrimaryEmail], TM1.[EmailAddress], TM1.[ClientGUID] " & _
      "FROM [Email] TM1 " & _
      "WHERE TM1.[EmailGUID] = ? " & _
      "ORDER BY TM1.[EmailGUID] " _
       , False)


    If cmEmailSelect5.IDbCommand.Parameters.Count = 0 Then
        Dim Param1 As SqlCeParameter
        Param1 = New SqlCeParameter("EmailGUID", SqlDbType.UniqueIdentifier)
        cmEmailSelect5.IDbCommand.Parameters.Add(Param1)
    End If
    cmEmailSelect5.SetParameterGuid(0, emailGUID) 

    EmailSelect5 = cmEmailSelect5.ExecuteReader(CommandBehavior.CloseConnection)
    Return EmailSelect5
  End Function    
      
    
  Public Function OpenByClientGUID(ByVal clientGUID As Guid) As IDataReader
    
    init_reader()
  
    connDefault = dsDefault.GetReadWriteConnection()
    
    cmEmailSelect5 = connDefault.GetNewCommand( _
      "SELECT TM1.[EmailGUID], TM1.[PrimaryEmail], TM1.[EmailAddress], TM1.[ClientGUID] " & _
      "FROM [Email] TM1 " & _
      "WHERE TM1.[ClientGUID] = ? " & _
      "ORDER BY TM1.[EmailGUID] " _
      , False)

    ' The same single-slot rule applies here, for the ClientGUID filter.
    If cmEmailSelect5.IDbCommand.Parameters.Count = 0 Then
        Dim Param1 As SqlCeParameter
        Param1 = New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier)
        cmEmailSelect5.IDbCommand.Parameters.Add(Param1)
    End If
    cmEmailSelect5.SetParameterGuid(0, clientGUID)
    
    EmailSelect5 = cmEmailSelect5.ExecuteReader(CommandBehavior.CloseConnection)
    Return EmailSelect5
  End Function    
      
   
  Public Sub Dispose() Implements IDisposable.Dispose
    ' This flag turns repeated Dispose or Close calls into no-ops until init_reader clears it for
    ' the next Open.
    If Not m_Disposed Then
      m_Disposed = True

      ' The nested Finally blocks mean the connection still closes and the store is still disposed
      ' even if closing the reader throws.
      Try
        If EmailSelect5 IsNot Nothing Then EmailSelect5.Close()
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
          
  ''' <summary>
  ''' Only the store is disposed here. The fields keep their references, so init_reader's dsDefault
  ''' check stays true after the first Open.
  ''' </summary>
  Protected Sub Cleanup()
    If dsDefault IsNot Nothing Then dsDefault.Dispose()
  End Sub
  
  Private Sub Initialize()
    m_Disposed = False
    scmdbuf = ""
  End Sub
  
End Class
End Namespace
