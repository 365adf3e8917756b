' Reads rows of the DBOptions table (ID, option name and value) from SQL Server CE through a
' Deklarit DataStore, returning either all rows or those matching one ID or one name, each query
' ordered by DBOptionID. Each Open method first calls init_reader, which releases anything this
' instance still holds and then builds a fresh store. It then opens a connection, builds the
' command and executes it. The returned reader is also kept in a field, so callers can release
' everything either by closing that reader or by calling Close or Dispose on this object. One
' instance holds one live query at a time.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports vellaLix.MPBF.SQLCE.Configuration

Namespace MPBF.SQLCE
   Public Class DBOptionsDataReader : Implements IDisposable
      Private scmdbuf As String
      Private m_Disposed As Boolean
      Dim dsDefault As DataStore
      Dim connDefault As ReadWriteConnection

      Private cmDBOptionsSelect6 As ReadWriteCommand
      Private DBOptionsSelect6 As IDataReader

      Private Sub init_reader()
         ' A second Open on the same instance releases the earlier reader, connection and store
         ' before replacing them.
         If dsDefault IsNot Nothing Then Dispose()
         Initialize()
         dsDefault = New DataStore(New SqlCeHandler(), ConnectionString, _
                                   DeklaritTransaction.TransactionSlotName)
         m_Disposed = False
      End Sub

      Public Function Open() As IDataReader
         init_reader()
         connDefault = dsDefault.GetReadWriteConnection
         cmDBOptionsSelect6 = connDefault.GetNewCommand("SELECT TM1.[DBOptionID], TM1.[DBOption], " & _
"TM1.[DBOptionValue] FROM [DBOptions] TM1 ORDER BY TM1.[DBOptionID] ", False)
         ' CloseConnection ties the connection to the returned reader, so closing the reader also
         ' closes the connection.
         DBOptionsSelect6 = cmDBOptionsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
         Return DBOptionsSelect6
      End Function

      Public Function OpenByDBOptionID(ByVal dBOptionID As Int32) As IDataReader
         init_reader()
         connDefault = dsDefault.GetReadWriteConnection
         cmDBOptionsSelect6 = connDefault.GetNewCommand("SELECT TM1.[DBOptionID], TM1.[DBOption], " & _
"TM1.[DBOptionValue] FROM [DBOptions] TM1 WHERE TM1.[DBOptionID] = ? ORDER BY TM1.[DBOptionID] ", False)
         ' The parameter is added only when the command has none, so SetParameter(0, ...) below
         ' finds it at index 0.
         If cmDBOptionsSelect6.IDbCommand.Parameters.Count = 0 Then
            cmDBOptionsSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("DBOptionID", SqlDbType.Int))
         End If
         cmDBOptionsSelect6.SetParameter(0, dBOptionID)
         DBOptionsSelect6 = cmDBOptionsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
         Return DBOptionsSelect6
      End Function

      Public Function OpenByDBOption( _
ByVal dBOption As String) As IDataReader
         init_reader()
         connDefault = dsDefault.GetReadWriteConnection
         cmDBOptionsSelect6 = connDefault.GetNewCommand("SELECT TM1.[DBOptionID], TM1.[DBOption], " & _
"TM1.[DBOptionValue] FROM [DBOptions] TM1 WHERE TM1.[DBOption] = ? ORDER BY TM1.[DBOptionID] ", False)
         If cmDBOptionsSelect6.IDbCommand.Parameters.Count = 0 Then
            cmDBOptionsSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("DBOption", SqlDbType.NVarChar, 50))
         End If
         ' The name is right-trimmed before it is bound to the 50-character NVarChar parameter, so
         ' trailing spaces in the argument never reach the query.
         cmDBOptionsSelect6.SetParameter(0, deklarit.Utils.StringUtil.ObjectStringRightTrim(dBOption))
         DBOptionsSelect6 = cmDBOptionsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
         Return DBOptionsSelect6
      End Function

      Public Sub Dispose() Implements IDisposable.Dispose
         ' The flag is set before anything is closed, so a repeated call does nothing, including
         ' the call init_reader makes.
         If Not m_Disposed Then
            m_Disposed = True
            ' The nested Try/Finally blocks ensure the connection is closed and the store disposed
            ' even if closing the reader throws.
            Try
               If DBOptionsSelect6 IsNot Nothing Then DBOptionsSelect6.Close()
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
         ' Disposes the store last, after the reader and connection; the field keeps its reference
         ' afterwards.
         If dsDefault IsNot Nothing Then dsDefault.Dispose()
      End Sub

      Private Sub Initialize()

         m_Disposed = False
         scmdbuf = ""

      End Sub

   End Class

End Namespace
