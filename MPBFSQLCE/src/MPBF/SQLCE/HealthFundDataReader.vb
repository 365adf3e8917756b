' Opens forward-only readers over the HealthFund table, either every row or the rows matching one
' GUID, ordered by HealthFundGUID. Each open call first runs init_reader, which releases any
' earlier reader, connection and data store and builds a new store, so an instance holds at most
' one live reader. Close or Dispose release the reader, connection and store in that order.
Namespace MPBF.SQLCE
Public Class HealthFundDataReader
  Implements IDisposable

#Region "Class Data"
  Private scmdbuf As String
  Private m_Disposed As Boolean
  Private dsDefault As Deklarit.Data.DataStore
  Private connDefault As Deklarit.Data.ReadWriteConnection
  Private cmHealthFundSelect4 As Deklarit.Data.ReadWriteCommand
  Private HealthFundSelect4 As System.Data.IDataReader
#End Region

#Region "Class Methods"
  Public Sub New()
  End Sub

  Private Sub init_reader()
    ' A store left from an earlier open means its reader may still be open, so it is released
    ' before the fields are replaced.
    If dsDefault IsNot Nothing Then Dispose()
    Call Initialize()
    dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, vellaLix.MPBF.SQLCE.Configuration.ConnectionString, vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)
    m_Disposed = False
  End Sub

  Public Function Open() As System.Data.IDataReader

    Call init_reader()

    connDefault = dsDefault.GetReadWriteConnection
    cmHealthFundSelect4 = connDefault.GetNewCommand("SELECT TM1.[HealthFundGUID], TM1.[HealthFund] " & _
      "FROM [HealthFund] TM1 " & _
      "ORDER BY TM1.[HealthFundGUID] ", False)
    ' With CloseConnection, closing the returned reader also closes its connection.
    HealthFundSelect4 = cmHealthFundSelect4.ExecuteReader(CommandBehavior.CloseConnection)

    Return HealthFundSelect4

  End Function
    Public Function OpenByHealthFundGUID(ByVal healthFundGUID As Guid) As System.Data.IDataReader

    Call init_reader()

    connDefault = dsDefault.GetReadWriteConnection
    cmHealthFundSelect4 = connDefault.GetNewCommand("SELECT TM1.[HealthFundGUID], TM1.[HealthFund] " & _
      "FROM [HealthFund] TM1 " & _
      "WHERE TM1.[HealthFundGUID] = ? " & _
      "ORDER BY TM1.[HealthFundGUID] ", False)

    'Add missing parameters
    If cmHealthFundSelect4.IDbCommand.Parameters.Count = 0 Then
      cmHealthFundSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("HealthFundGUID", System.Data.SqlDbType.UniqueIdentifier))
    End If
    Call cmHealthFundSelect4.SetParameterGuid(0, healthFundGUID)
    HealthFundSelect4 = cmHealthFundSelect4.ExecuteReader(CommandBehavior.CloseConnection)

    Return HealthFundSelect4

  End Function

#Region "IDisposable Members"
  Public Sub Dispose() Implements System.IDisposable.Dispose
    If m_Disposed = False Then
      ' Set first so repeat calls do nothing; the nested Finally blocks still close the connection
      ' and run Cleanup if an earlier close throws.
      m_Disposed = True
      Try
        If HealthFundSelect4 IsNot Nothing Then HealthFundSelect4.Close()
      Finally
        Try
          If connDefault IsNot Nothing Then connDefault.Close()
        Finally
          Call Cleanup()
        End Try
      End Try
    End If
  End Sub
#End Region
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
#End Region

End Class
End Namespace
