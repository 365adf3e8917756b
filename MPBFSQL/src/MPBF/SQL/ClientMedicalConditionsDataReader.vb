' Opens forward-only readers over the ClientMedicalConditions rows, either all rows or only those
' matching one of the three GUID columns, and every query sorts by ClientMedicalConditionGUID.
' Each Open method first calls init_reader, which closes any earlier reader and builds a fresh
' data store. It then takes a connection, builds the command, binds its one parameter and runs it
' with CloseConnection. The instance holds only one reader, connection and store at a time.
' Dispose, or Close, releases them in the order reader, connection, store.
Imports Deklarit
Imports MPBF
Imports System.Data.SqlClient
Imports System.Configuration


#Region "ClientMedicalConditions Data Reader"
Namespace MPBF.SQL
Public Class ClientMedicalConditionsDataReader
  Implements IDisposable
  Dim scmdbuf As String
  ''' <summary>
  ''' Stops Dispose from releasing the same resources twice; Initialize clears it again on each
  ''' Open.
  ''' </summary>
  Dim m_Disposed As Boolean
    Private dsDefault As Data.DataStore
    Private connDefault As Data.ReadWriteConnection
    Private cmClientMedicalConditionsSelect7 As Data.ReadWriteCommand
    ''' <summary>
    ''' The latest reader handed to the caller, and the only one the instance closes when disposed.
    ''' </summary>
    Private ClientMedicalConditionsSelect7 As System.Data.IDataReader
    Private Sub init_reader()
        ' Releases the previous reader, its connection and its data store before their fields are
        ' replaced, so reusing the instance does not leave an earlier connection open.
        If ClientMedicalConditionsSelect7 IsNot Nothing Then Me.Dispose()
        Me.Initialize()
        ' Each Open gets its own data store, and Cleanup disposes that store.
        dsDefault = New Data.DataStore(New Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub
    
    Public Function Open() As IDataReader
        Me.init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        ' NOLOCK lets the read skip SQL Server's shared locks, so rows from uncommitted
        ' transactions may appear.
        Me.cmClientMedicalConditionsSelect7 = connDefault.GetCommand("SELECT TM1.[ClientMedicalConditionGUID], TM1.[ClientGUID], TM1.[MedicalConditionGUID] FROM [ClientMedicalConditions] TM1 WITH (NOLOCK) ORDER BY TM1.[ClientMedicalConditionGUID] ", False)
        ' With CloseConnection, closing the returned reader also closes its connection, even if
        ' Dispose is never called.
        Me.ClientMedicalConditionsSelect7 = Me.cmClientMedicalConditionsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientMedicalConditionsSelect7
    End Function
    
    Public Function OpenByClientMedicalConditionGUID(ByVal clientMedicalConditionGUID As System.Guid) As IDataReader
        Me.init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        Me.cmClientMedicalConditionsSelect7 = connDefault.GetCommand("SELECT TM1.[ClientMedicalConditionGUID], TM1.[ClientGUID], TM1.[MedicalConditionGUID] FROM [ClientMedicalConditions] TM1 WITH (NOLOCK) WHERE TM1.[ClientMedicalConditionGUID] = @ClientMedicalConditionGUID ORDER BY TM1.[ClientMedicalConditionGUID] ", False)
        ' Adds the parameter only when the command has none, so it is never added twice; the next
        ' line relies on it being at index 0.
        If CType(Me.cmClientMedicalConditionsSelect7, Data.Command).IDbCommand.Parameters.Count = 0 Then CType(Me.cmClientMedicalConditionsSelect7, Data.Command).IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicalConditionGUID", DbType.Guid))
        CType(Me.cmClientMedicalConditionsSelect7, Data.Command).SetParameterGuid(0, clientMedicalConditionGUID)
        Me.ClientMedicalConditionsSelect7 = Me.cmClientMedicalConditionsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientMedicalConditionsSelect7
    End Function
    
    Public Function OpenByMedicalConditionGUID(ByVal medicalConditionGUID As System.Guid) As IDataReader
        Me.init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        Me.cmClientMedicalConditionsSelect7 = connDefault.GetCommand("SELECT TM1.[ClientMedicalConditionGUID], TM1.[ClientGUID], TM1.[MedicalConditionGUID] FROM [ClientMedicalConditions] TM1 WITH (NOLOCK) WHERE TM1.[MedicalConditionGUID] = @MedicalConditionGUID ORDER BY TM1.[ClientMedicalConditionGUID] ", False)
        If CType(Me.cmClientMedicalConditionsSelect7, Data.Command).IDbCommand.Parameters.Count = 0 Then CType(Me.cmClientMedicalConditionsSelect7, Data.Command).IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionGUID", DbType.Guid))
        CType(Me.cmClientMedicalConditionsSelect7, Data.Command).SetParameter(0, medicalConditionGUID)
        Me.ClientMedicalConditionsSelect7 = Me.cmClientMedicalConditionsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientMedicalConditionsSelect7
    End Function
    
    Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader
        Me.init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        Me.cmClientMedicalConditionsSelect7 = connDefault.GetCommand("SELECT TM1.[ClientMedicalConditionGUID], TM1.[ClientGUID], TM1.[MedicalConditionGUID] FROM [ClientMedicalConditions] TM1 WITH (NOLOCK) WHERE TM1.[ClientGUID] = @ClientGUID ORDER BY TM1.[ClientMedicalConditionGUID] ", False)
        If CType(Me.cmClientMedicalConditionsSelect7, Data.Command).IDbCommand.Parameters.Count = 0 Then CType(Me.cmClientMedicalConditionsSelect7, Data.Command).IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        CType(Me.cmClientMedicalConditionsSelect7, Data.Command).SetParameterGuid(0, clientGUID)
        Me.ClientMedicalConditionsSelect7 = Me.cmClientMedicalConditionsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientMedicalConditionsSelect7
    End Function
    
    ''' <summary>
    ''' The flag is set before any work, so a second call does nothing. The nested Finally blocks
    ''' still close the connection and dispose the store even if closing the reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
      If Not m_Disposed Then
        m_Disposed = True
        Try
                If Me.ClientMedicalConditionsSelect7 IsNot Nothing Then Me.ClientMedicalConditionsSelect7.Close()
        Finally
            Try
                If connDefault IsNot Nothing Then CType(connDefault, Data.Connection).Close()
            Finally
            Cleanup()
            End Try
        End Try
      End If
    End Sub
    
    ''' <summary>
    ''' Same effect as Dispose, for callers that expect a Close method.
    ''' </summary>
    Public Sub Close()
      Dispose()
    End Sub
    ''' <summary>
    ''' Runs last in Dispose, after the reader and connection are closed.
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
#End Region
