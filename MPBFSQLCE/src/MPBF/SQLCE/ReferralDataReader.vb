' Opens forward-only readers over the Referral table in a SQL Server Compact database. A reader
' can cover every row or only the rows matching one key column, and results are always sorted by
' ReferralGUID. Each Open method calls init_reader, which releases any earlier reader, connection
' and data store and builds a fresh data store from the configured connection string. It then gets
' a connection, builds the query and executes it. The fields hold only the current reader and its
' resources, and Dispose or Close releases them in reverse order of creation.
Imports Deklarit.Data
Imports Deklarit.Transaction
Imports System.Data.SqlServerCe
Namespace MPBF.SQLCE
Public Class ReferralDataReader
  Implements System.IDisposable
  Dim scmdbuf As String
  ''' <summary>
  ''' True once Dispose has released the current resources. It makes repeated Dispose calls do
  ''' nothing, and init_reader clears it so the next set of resources can be released.
  ''' </summary>
  Dim m_Disposed As Boolean
  Dim dsDefault As DataStore
  Dim connDefault As ReadWriteConnection
  Dim cmReferralSelect8 As ReadWriteCommand
  ''' <summary>
  ''' The same object is returned to the caller and closed by Dispose, so the caller's reader stays
  ''' usable only until this instance is disposed or opened again.
  ''' </summary>
  Dim ReferralSelect8 As IDataReader
  ''' <summary>
  ''' Runs at the start of every Open method. When a data store already exists, Dispose releases the
  ''' previous reader and connection first. A reader returned by an earlier Open call is therefore
  ''' closed as soon as another Open is called on the same instance.
  ''' </summary>
  Private Sub init_reader()
    If dsDefault IsNot Nothing Then Dispose()
    Initialize()
    ' The transaction slot name is passed along with the SqlCe handler and connection string.
    dsDefault = New DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    m_Disposed = False
  End Sub
  Public Function Open() As IDataReader
    init_reader()
    connDefault = dsDefault.GetReadWriteConnection

    ' No filter, so every Referral row is returned. All five queries select the same fourteen
    ' columns in the same order, so callers can read by ordinal whichever Open method they used.
    cmReferralSelect8 = connDefault.GetNewCommand("SELECT TM1.[ReferralGUID], TM1.[IsCurrentReferral], TM1.[ReferralDurationNoOfVisits], TM1.[EAPReferralQtyUsed], TM1.[EAPReferralNumber], TM1.[ReferralDetails], TM1.[ReferralDate], TM1.[ReferralDurationMonths], TM1.[ReferralOrderNo], TM1.[ReferralATAPSNo], TM1.[ClientGUID], TM1.[InsuranceTypeID], TM1.[ReferrerGUID], TM1.[ReferralReasonGUID] FROM [Referral] TM1 ORDER BY TM1.[ReferralGUID] ", False)

    ' CloseConnection makes closing the reader also close the connection.
    ReferralSelect8 = cmReferralSelect8.ExecuteReader(CommandBehavior.CloseConnection)

    Return ReferralSelect8
  End Function
  Public Function OpenByReferralGUID(ByVal referralGUID As System.Guid) As IDataReader
    init_reader()
    connDefault = dsDefault.GetReadWriteConnection

    cmReferralSelect8 = connDefault.GetNewCommand("SELECT TM1.[ReferralGUID], TM1.[IsCurrentReferral], TM1.[ReferralDurationNoOfVisits], TM1.[EAPReferralQtyUsed], TM1.[EAPReferralNumber], TM1.[ReferralDetails], TM1.[ReferralDate], TM1.[ReferralDurationMonths], TM1.[ReferralOrderNo], TM1.[ReferralATAPSNo], TM1.[ClientGUID], TM1.[InsuranceTypeID], TM1.[ReferrerGUID], TM1.[ReferralReasonGUID] FROM [Referral] TM1 WHERE TM1.[ReferralGUID] = ? ORDER BY TM1.[ReferralGUID] ", False)
    ' The ? placeholder is bound by position. A parameter is added only when the command has none,
    ' so index 0 is always the single ReferralGUID parameter set below.
    If (cmReferralSelect8.IDbCommand.Parameters.Count = 0) Then
      cmReferralSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralGUID", SqlDbType.UniqueIdentifier))
    End If

    cmReferralSelect8.SetParameterGuid(0, referralGUID)
    ReferralSelect8 = cmReferralSelect8.ExecuteReader(CommandBehavior.CloseConnection)

    Return ReferralSelect8
  End Function
  Public Function OpenByReferralReasonGUID(ByVal referralReasonGUID As System.Guid) As IDataReader
    init_reader()
    connDefault = dsDefault.GetReadWriteConnection

    ' Several referrals can share one reason, so this can return many rows, still ordered by
    ' ReferralGUID.
    cmReferralSelect8 = connDefault.GetNewCommand("SELECT TM1.[ReferralGUID], TM1.[IsCurrentReferral], TM1.[ReferralDurationNoOfVisits], TM1.[EAPReferralQtyUsed], TM1.[EAPReferralNumber], TM1.[ReferralDetails], TM1.[ReferralDate], TM1.[ReferralDurationMonths], TM1.[ReferralOrderNo], TM1.[ReferralATAPSNo], TM1.[ClientGUID], TM1.[InsuranceTypeID], TM1.[ReferrerGUID], TM1.[ReferralReasonGUID] FROM [Referral] TM1 WHERE TM1.[ReferralReasonGUID] = ? ORDER BY TM1.[ReferralGUID] ", False)
    If (cmReferralSelect8.IDbCommand.Parameters.Count = 0) Then
      cmReferralSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier))
    End If

    cmReferralSelect8.SetParameterGuid(0, referralReasonGUID)
    ReferralSelect8 = cmReferralSelect8.ExecuteReader(CommandBehavior.CloseConnection)

    Return ReferralSelect8
  End Function
  Public Function OpenByReferrerGUID(ByVal referrerGUID As System.Guid) As IDataReader
    init_reader()
    connDefault = dsDefault.GetReadWriteConnection

    ' Filters on the referrer key. The parameter handling is the same as in OpenByReferralGUID.
    cmReferralSelect8 = connDefault.GetNewCommand("SELECT TM1.[ReferralGUID], TM1.[IsCurrentReferral], TM1.[ReferralDurationNoOfVisits], TM1.[EAPReferralQtyUsed], TM1.[EAPReferralNumber], TM1.[ReferralDetails], TM1.[ReferralDate], TM1.[ReferralDurationMonths], TM1.[ReferralOrderNo], TM1.[ReferralATAPSNo], TM1.[ClientGUID], TM1.[InsuranceTypeID], TM1.[ReferrerGUID], TM1.[ReferralReasonGUID] FROM [Referral] TM1 WHERE TM1.[ReferrerGUID] = ? ORDER BY TM1.[ReferralGUID] ", False)
    If (cmReferralSelect8.IDbCommand.Parameters.Count = 0) Then
      cmReferralSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("ReferrerGUID", SqlDbType.UniqueIdentifier))
    End If

    cmReferralSelect8.SetParameterGuid(0, referrerGUID)
    ReferralSelect8 = cmReferralSelect8.ExecuteReader(CommandBehavior.CloseConnection)

    Return ReferralSelect8
  End Function
  Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader
    init_reader()
    connDefault = dsDefault.GetReadWriteConnection

    ' Returns all referrals for one client, ordered by ReferralGUID.
    cmReferralSelect8 = connDefault.GetNewCommand("SELECT TM1.[ReferralGUID], TM1.[IsCurrentReferral], TM1.[ReferralDurationNoOfVisits], TM1.[EAPReferralQtyUsed], TM1.[EAPReferralNumber], TM1.[ReferralDetails], TM1.[ReferralDate], TM1.[ReferralDurationMonths], TM1.[ReferralOrderNo], TM1.[ReferralATAPSNo], TM1.[ClientGUID], TM1.[InsuranceTypeID], TM1.[ReferrerGUID], TM1.[ReferralReasonGUID] FROM [Referral] TM1 WHERE TM1.[ClientGUID] = ? ORDER BY TM1.[ReferralGUID] ", False)
    If (cmReferralSelect8.IDbCommand.Parameters.Count = 0) Then
      cmReferralSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
    End If

    cmReferralSelect8.SetParameterGuid(0, clientGUID)
    ReferralSelect8 = cmReferralSelect8.ExecuteReader(CommandBehavior.CloseConnection)

    Return ReferralSelect8
  End Function
  Public Function OpenByInsuranceTypeID(ByVal insuranceTypeID As Integer) As IDataReader
    init_reader()
    connDefault = dsDefault.GetReadWriteConnection

    cmReferralSelect8 = connDefault.GetNewCommand("SELECT TM1.[ReferralGUID], TM1.[IsCurrentReferral], TM1.[ReferralDurationNoOfVisits], TM1.[EAPReferralQtyUsed], TM1.[EAPReferralNumber], TM1.[ReferralDetails], TM1.[ReferralDate], TM1.[ReferralDurationMonths], TM1.[ReferralOrderNo], TM1.[ReferralATAPSNo], TM1.[ClientGUID], TM1.[InsuranceTypeID], TM1.[ReferrerGUID], TM1.[ReferralReasonGUID] FROM [Referral] TM1 WHERE TM1.[InsuranceTypeID] = ? ORDER BY TM1.[ReferralGUID] ", False)
    If (cmReferralSelect8.IDbCommand.Parameters.Count = 0) Then
      ' This key is an integer, so the parameter is typed Int and bound with SetParameter instead
      ' of SetParameterGuid.
      cmReferralSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("InsuranceTypeID", SqlDbType.Int))
    End If

    cmReferralSelect8.SetParameter(0, insuranceTypeID)
    ReferralSelect8 = cmReferralSelect8.ExecuteReader(CommandBehavior.CloseConnection)

    Return ReferralSelect8
  End Function
  ''' <summary>
  ''' The nested Try/Finally blocks ensure the connection is closed even if closing the reader
  ''' throws. The data store is disposed even if either close fails.
  ''' </summary>
  Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
    If Not Me.m_Disposed Then
      ' Set before releasing anything, so a repeated call returns at once instead of closing
      ' resources twice.
      Me.m_Disposed = True
      Try
        If ReferralSelect8 IsNot Nothing Then ReferralSelect8.Close()
      Finally
        Try
          If connDefault IsNot Nothing Then connDefault.Close()
        Finally
          Cleanup()
        End Try
      End Try
    End If
  End Sub
  ''' <summary>
  ''' Same as Dispose, for callers that expect a Close method.
  ''' </summary>
  Public Sub Close()
    Dispose()
  End Sub
  ''' <summary>
  ''' The field keeps its reference after disposal. A later init_reader still calls Dispose, but
  ''' that call does nothing because m_Disposed is already True.
  ''' </summary>
  Protected Sub Cleanup()
    If dsDefault IsNot Nothing Then dsDefault.Dispose()
  End Sub
  ''' <summary>
  ''' Clears the disposed flag so the resources created next can be released by Dispose.
  ''' </summary>
  Private Sub Initialize()
    Me.m_Disposed = False
    scmdbuf = ""
  End Sub
End Class
End Namespace
