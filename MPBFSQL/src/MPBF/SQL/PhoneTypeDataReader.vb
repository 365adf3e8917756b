' Opens forward-only readers over the PhoneType table, returning either every row or the row
' matching one GUID, ordered by GUID. Each Open call first tears down any earlier reader,
' connection and data store through init_reader, then builds a fresh DataStore. Dispose closes the
' reader, then the connection, then disposes the store, using nested Finally blocks so each step
' runs even if an earlier one throws.
Imports System.Data
Imports System.Data.SqlClient

Imports Deklarit

Namespace MPBF.SQL
  Public Class PhoneTypeDataReader
    Implements IDisposable
    Dim scmdbuf As String

    Private m_Disposed As Boolean
    Dim dsDefault  As Deklarit.Data.DataStore

    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmPhoneTypeSelect5 As Deklarit.Data.ReadWriteCommand
    Private PhoneTypeSelect5 As IDataReader

    Private Sub init_reader()
      ' Dispose sets m_Disposed, so the flag is cleared again below to let the next Dispose
      ' release this new reader.
      If dsDefault IsNot Nothing Then
        Dispose()
        PhoneTypeSelect5 = Nothing
        connDefault = Nothing
      End If
      Initialize()
      dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
      m_Disposed = False
    End Sub

    Function Open() As IDataReader
      init_reader()

      connDefault = dsDefault.GetReadWriteConnection
      cmPhoneTypeSelect5 = connDefault.GetCommand("SELECT TM1.[PhoneTypeGUID], TM1.[IsMobilePhoneType], TM1.[PhoneType] FROM [PhoneType] TM1 WITH (NOLOCK) ORDER BY TM1.[PhoneTypeGUID] ", False)
      ' Closing the returned reader also closes its connection.
      PhoneTypeSelect5 = cmPhoneTypeSelect5.ExecuteReader(CommandBehavior.CloseConnection)
      Return PhoneTypeSelect5
    End Function

    Function OpenByPhoneTypeGUID(phoneTypeGUID As Guid) As IDataReader
      init_reader()

      connDefault = dsDefault.GetReadWriteConnection
      cmPhoneTypeSelect5 = connDefault.GetCommand("SELECT TM1.[PhoneTypeGUID], TM1.[IsMobilePhoneType], TM1.[PhoneType] FROM [PhoneType] TM1 WITH (NOLOCK) WHERE TM1.[PhoneTypeGUID] = @PhoneTypeGUID ORDER BY TM1.[PhoneTypeGUID] ", False)
      ' The parameter is added only when the command has none, so index 0 below always exists and
      ' is overwritten on reuse.
      If cmPhoneTypeSelect5.IDbCommand.Parameters.Count = 0 Then cmPhoneTypeSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))
      cmPhoneTypeSelect5.SetParameterGuid(0, phoneTypeGUID)
      PhoneTypeSelect5 = cmPhoneTypeSelect5.ExecuteReader(CommandBehavior.CloseConnection)
      Return PhoneTypeSelect5
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
      ' Makes repeated Close or Dispose calls do nothing until init_reader runs again.
      If m_Disposed Then Return
      m_Disposed = True
      Try
        If PhoneTypeSelect5 IsNot Nothing Then PhoneTypeSelect5.Close()
      Finally
        Try
          If connDefault IsNot Nothing Then connDefault.Close()
        Finally
          Cleanup()
        End Try
      End Try
    End Sub

    Public Sub Close()
      Dispose()
    End Sub

    Protected Sub Cleanup()
      If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

#Region "Default Auto Generated ADO.Net Initialize Code"
    Private Sub Initialize()
      m_Disposed = False
      scmdbuf = ""
    End Sub
#End Region
  End Class
End Namespace
