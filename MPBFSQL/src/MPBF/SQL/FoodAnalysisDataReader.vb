' Reads the FoodGroups table and hands back a live data reader ordered by FoodGroupID, either over
' all rows or over the rows matching one ID. Each open call first releases whatever the previous
' call left open. It then builds a new DataStore, gets a connection and runs the query. The
' instance keeps the last reader, connection and store, so Dispose or Close can release them in
' that order.
Imports System.Data.SqlTypes
Imports Deklarit.Data
Imports vellaLix.MPBF

Namespace MPBF.SQL
Public Class FoodAnalysisDataReader
   Implements IDisposable

   Private scmdbuf As String

   ' Private variables for Data access objects 
   Private m_Disposed As Boolean
   Private dsDefault As DataStore
   Private connDefault As ReadWriteConnection
   Private cmFoodGroupsSelect5 As ReadWriteCommand
   Private FoodGroupsSelect5 As IDataReader

   Private Sub init_reader()
      ' Disposing first releases the reader, connection and store from any earlier call, so one
      ' instance holds at most one open query and a reader it returned before is closed.
      Dispose()
      Me.Initialize()
      dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
      m_Disposed = False


   End Sub

   ' ********************************************************************************
   ' Standard Search with all the columns in the primary table(s)
   ' ********************************************************************************
   Public Function Open() As IDataReader

      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      cmFoodGroupsSelect5 = connDefault.GetCommand("SELECT TM1.[FoodGroupID], TM1.[FoodGroup] FROM [FoodGroups] TM1 WITH (NOLOCK) ORDER BY TM1.[FoodGroupID] ", False)
      ' CloseConnection makes closing the returned reader also close its connection.
      FoodGroupsSelect5 = cmFoodGroupsSelect5.ExecuteReader(CommandBehavior.CloseConnection)
      Return FoodGroupsSelect5

   End Function


   Public Function OpenByFoodGroupID(ByVal foodGroupID As String) As IDataReader

      init_reader()
      connDefault = dsDefault.GetReadWriteConnection()
      cmFoodGroupsSelect5 = connDefault.GetCommand("SELECT TM1.[FoodGroupID], TM1.[FoodGroup] FROM [FoodGroups] TM1 WITH (NOLOCK) WHERE TM1.[FoodGroupID] = @FoodGroupID ORDER BY TM1.[FoodGroupID] ", False)
      ' The parameter is added only when the command has none, so SetParameter at index 0 targets
      ' it and it is never added twice.
      If cmFoodGroupsSelect5.IDbCommand.Parameters.Count = 0 Then
         cmFoodGroupsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", DbType.AnsiStringFixedLength, 2))
      End If
      cmFoodGroupsSelect5.SetParameter(0, foodGroupID)
      FoodGroupsSelect5 = cmFoodGroupsSelect5.ExecuteReader(CommandBehavior.CloseConnection)
      Return FoodGroupsSelect5

   End Function

   Public Sub Dispose() Implements IDisposable.Dispose
      ' The flag makes repeated calls, such as Close followed by Dispose, do nothing after the
      ' first.
      If m_Disposed = False Then
         m_Disposed = True

         Try
            ' Close Database connections if not previously closed (Exception may have occurred)
            If FoodGroupsSelect5 IsNot Nothing Then FoodGroupsSelect5.Close()
         Finally
            ' Nested Finally blocks still close the connection and dispose the store if closing
            ' the reader throws.
            Try
               ' Close Database connections if not previously closed (Exception may have occurred)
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
