' Opens forward-only readers over the ProviderDetails table of a SQL Server Compact database,
' returning either every row or the rows matching one key column, always ordered by
' ProviderDetailsGUID. Each Open method first calls init_reader, which releases anything left from
' an earlier open and builds a fresh DataStore from Configuration.ConnectionString. It then takes
' a connection from that store, creates the command, binds the single positional parameter and
' returns the reader. Reader, connection and store are held in fields, so only one reader is live
' at a time and any Open call releases the one before it.
Imports Deklarit.Data
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE

#Region "ProviderDetailsDataReader class"
'''<summary>
'''Represents a strongly typed way to create and manage ProviderDetailsDataReader objects.
'''</summary>
Public Class ProviderDetailsDataReader

  Implements IDisposable

#Region "Member variables"
  Private scmdbuf As String
  ''' <summary>
  ''' Set to True by the first Dispose after an open so later Dispose or Close calls do nothing;
  ''' init_reader sets it back to False for the next open.
  ''' </summary>
  Private m_Disposed As Boolean
  Private dsDefault As DataStore
  Private connDefault As ReadWriteConnection
  'Represents an SQL statement or stored procedure.
  'Summary of cmProviderDetailsSelect7.
  Private cmProviderDetailsSelect7 As ReadWriteCommand
  'Summary of datareader ProviderDetailsSelect7.
  Private ProviderDetailsSelect7 As IDataReader
#End Region

#Region "Constructor"

#End Region

#Region "Methods"

  '''<summary>
  ''' Used by the Open methods to initialize the DataReader object
  '''</summary>
  Private Sub init_reader()
    ' When the caller already closed the previous reader, m_Disposed is True and this Dispose call
    ' does nothing.
    If dsDefault IsNot Nothing Then Dispose()
    Me.Initialize()

    ' Every open gets its own DataStore, which Cleanup disposes when the reader is released.
    dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    m_Disposed = False

  End Sub

  '''<summary>
  '''Represents the stored procedure ProviderDetailsSelect7
  '''</summary>
  Public Function Open() As IDataReader
    init_reader()

    connDefault = dsDefault.GetReadWriteConnection()
    cmProviderDetailsSelect7 = connDefault.GetNewCommand("SELECT TM1.[ProviderDetailsGUID], TM1.[ProviderNumber], TM1.[UserID], TM1.[LocationID], TM1.[HealthFundGUID] FROM [ProviderDetails] TM1 ORDER BY TM1.[ProviderDetailsGUID] ", False)
    ' With CloseConnection, closing the returned reader also closes the connection, but the
    ' DataStore is only disposed through Dispose or Close on this class.
    ProviderDetailsSelect7 = cmProviderDetailsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
    Return ProviderDetailsSelect7

  End Function

  '''<summary>
  '''Represents the stored procedure ProviderDetailsSelect7
  '''</summary>
  Public Function OpenByProviderDetailsGUID(ByVal providerDetailsGUID As System.Guid) As IDataReader
    init_reader()

    connDefault = dsDefault.GetReadWriteConnection()
    cmProviderDetailsSelect7 = connDefault.GetNewCommand("SELECT TM1.[ProviderDetailsGUID], TM1.[ProviderNumber], TM1.[UserID], TM1.[LocationID], TM1.[HealthFundGUID] FROM [ProviderDetails] TM1 WHERE TM1.[ProviderDetailsGUID] = ? ORDER BY TM1.[ProviderDetailsGUID] ", False)
    ' The parameter is added only when the collection is empty, so the command never ends up with
    ' a second one; index 0 below then matches the single ? placeholder.
    If cmProviderDetailsSelect7.IDbCommand.Parameters.Count = 0 Then cmProviderDetailsSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("ProviderDetailsGUID", SqlDbType.UniqueIdentifier))
    ' Guid keys are bound with SetParameterGuid, while the Int32 filters in OpenByUserID and
    ' OpenByLocationID use SetParameter.
    cmProviderDetailsSelect7.SetParameterGuid(0, providerDetailsGUID)
    ProviderDetailsSelect7 = cmProviderDetailsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
    Return ProviderDetailsSelect7

  End Function

  '''<summary>
  '''Represents the stored procedure ProviderDetailsSelect7
  '''</summary>
  Public Function OpenByUserID(ByVal userID As System.Int32) As IDataReader
    init_reader()

    connDefault = dsDefault.GetReadWriteConnection()
    cmProviderDetailsSelect7 = connDefault.GetNewCommand("SELECT TM1.[ProviderDetailsGUID], TM1.[ProviderNumber], TM1.[UserID], TM1.[LocationID], TM1.[HealthFundGUID] FROM [ProviderDetails] TM1 WHERE TM1.[UserID] = ? ORDER BY TM1.[ProviderDetailsGUID] ", False)
    If cmProviderDetailsSelect7.IDbCommand.Parameters.Count = 0 Then cmProviderDetailsSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("UserID", SqlDbType.Int))
    ' The parameter is bound by position, so only the order of the placeholders matters, not the
    ' name given to SqlCeParameter.
    cmProviderDetailsSelect7.SetParameter(0, userID)
    ProviderDetailsSelect7 = cmProviderDetailsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
    Return ProviderDetailsSelect7

  End Function

  '''<summary>
  '''Represents the stored procedure ProviderDetailsSelect7
  '''</summary>
  Public Function OpenByLocationID(ByVal locationID As System.Int32) As IDataReader
    init_reader()

    connDefault = dsDefault.GetReadWriteConnection()
    cmProviderDetailsSelect7 = connDefault.GetNewCommand("SELECT TM1.[ProviderDetailsGUID], TM1.[ProviderNumber], TM1.[UserID], TM1.[LocationID], TM1.[HealthFundGUID] FROM [ProviderDetails] TM1 WHERE TM1.[LocationID] = ? ORDER BY TM1.[ProviderDetailsGUID] ", False)
    If cmProviderDetailsSelect7.IDbCommand.Parameters.Count = 0 Then cmProviderDetailsSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("LocationID", SqlDbType.Int))
    cmProviderDetailsSelect7.SetParameter(0, locationID)
    ProviderDetailsSelect7 = cmProviderDetailsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
    Return ProviderDetailsSelect7

  End Function

  '''<summary>
  '''Represents the stored procedure ProviderDetailsSelect7
  '''</summary>
  Public Function OpenByHealthFundGUID(ByVal healthFundGUID As System.Guid) As IDataReader
    init_reader()

    connDefault = dsDefault.GetReadWriteConnection()
    cmProviderDetailsSelect7 = connDefault.GetNewCommand("SELECT TM1.[ProviderDetailsGUID], TM1.[ProviderNumber], TM1.[UserID], TM1.[LocationID], TM1.[HealthFundGUID] FROM [ProviderDetails] TM1 WHERE TM1.[HealthFundGUID] = ? ORDER BY TM1.[ProviderDetailsGUID] ", False)
    If cmProviderDetailsSelect7.IDbCommand.Parameters.Count = 0 Then cmProviderDetailsSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("HealthFundGUID", SqlDbType.UniqueIdentifier))
    cmProviderDetailsSelect7.SetParameterGuid(0, healthFundGUID)
    ProviderDetailsSelect7 = cmProviderDetailsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
    Return ProviderDetailsSelect7

  End Function

  '''<summary>
  '''Disposes the current reader class
  '''</summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    ' The flag is set before any release so a failure part way through cannot cause a second
    ' attempt.
    If Not m_Disposed Then
      m_Disposed = True
      Try
        ' The nested Try/Finally blocks make sure the connection is closed even if closing the
        ' reader throws, and that Cleanup runs even if closing the connection throws.
        If ProviderDetailsSelect7 IsNot Nothing Then ProviderDetailsSelect7.Close()
      Finally
        Try
          If connDefault IsNot Nothing Then connDefault.Close()
        Finally
          Cleanup()
        End Try
      End Try
    End If
  End Sub

  '''<summary>
  '''Closes the current reader class
  '''</summary>
  Public Sub Close()
    ' Close does exactly what Dispose does, so either call releases the reader, connection and
    ' store.
    Me.Dispose()
  End Sub


  '''<summary>
  '''Used to ensure that the object has been properly disposed of
  '''</summary>
  Protected Sub Cleanup()
    ' dsDefault keeps its reference after being disposed, so the next init_reader still calls
    ' Dispose, and that call does nothing because m_Disposed is True.
    If dsDefault IsNot Nothing Then dsDefault.Dispose()
  End Sub

  '''<summary>
  '''Initialize the class
  '''</summary>
  Private Sub Initialize()
    m_Disposed = False
    scmdbuf = ""

  End Sub

#End Region

End Class
#End Region

End Namespace
