Imports Deklarit.Data

Namespace MPBF.SQL

''' <summary>
''' Performs data access for the MPBF.ReferralReason Class
''' </summary>
''' <remarks>All reading related data access for the ReferralReason class should be placed in this class.</remarks>
Public Class ReferralReasonDataReader
    Implements IDisposable

    Private scmdbuf As String

    Private m_Disposed As Boolean

    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection
    Dim cmReferralReasonSelect5 As ReadWriteCommand
    Dim ReferralReasonSelect5 As IDataReader

    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    ''' <summary>
    ''' Opens the IDataReader to read data of every ReferralReason class instance
    ''' </summary>
    ''' <returns>
    ''' The opened IDataReader instance.
    ''' The field offsets within the IDataReader can be found in the enum 
    ''' ReferralReasonData.ReferralReasonFields.
    ''' </returns>
    ''' <remarks>
    ''' After reading
    ''' all required information, the IDataReader should be closed by calling its 
    ''' Close method.
    ''' </remarks>
    Public Function Open() As IDataReader
        ' Each open releases the previous reader, connection and data store and builds a new data
        ' store.
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        ' NOLOCK lets this read run without waiting on locks, so it can return rows from
        ' transactions that are not yet committed.
        cmReferralReasonSelect5 = connDefault.GetCommand("SELECT TM1.[ReferralReasonGUID], TM1.[ReferralReasonAbbreviation], TM1.[ReferralReason] FROM [ReferralReason] TM1 WITH (NOLOCK) ORDER BY TM1.[ReferralReasonGUID] ", False)
        ' With CloseConnection, closing the returned reader also closes its connection, so the
        ' caller must close the reader when done.
        ReferralReasonSelect5 = cmReferralReasonSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return ReferralReasonSelect5
    End Function

    ''' <summary>
    ''' Opens the IDataReader to read the data of one ReferralReason class instance
    ''' </summary>
    ''' <param name="referralReasonGUID">
    ''' Specifies the ReferralReasonGUID of the ReferralReason for which the data is read.
    ''' </param>
    ''' <returns>
    ''' The opened IDataReader instance.
    ''' The field offsets within the IDataReader can be found in the enum 
    ''' ReferralReasonData.ReferralReasonFields.
    ''' </returns>
    ''' <remarks>
    ''' After reading
    ''' all required information, the IDataReader should be closed by calling its 
    ''' Close method.
    ''' </remarks>
    Public Function OpenByReferralReasonGUID(ByVal referralReasonGUID As System.Guid) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmReferralReasonSelect5 = connDefault.GetCommand("SELECT TM1.[ReferralReasonGUID], TM1.[ReferralReasonAbbreviation], TM1.[ReferralReason] FROM [ReferralReason] TM1 WITH (NOLOCK) WHERE TM1.[ReferralReasonGUID] = @ReferralReasonGUID ORDER BY TM1.[ReferralReasonGUID] ", False)
        ' Add the parameter only when the command has none, so it is never added twice and index 0
        ' is always @ReferralReasonGUID.
        If cmReferralReasonSelect5.IDbCommand.Parameters.Count = 0 Then
            cmReferralReasonSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReasonGUID", DbType.[Guid]))
        End If
        cmReferralReasonSelect5.SetParameterGuid(0, referralReasonGUID)
        ReferralReasonSelect5 = cmReferralReasonSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return ReferralReasonSelect5
    End Function

    ''' <summary>
    '''Dispose the IDataReader instance
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            ' Set the flag before closing anything, so a second Dispose or Close call does
            ' nothing, even if an earlier close threw.
            m_Disposed = True
            Try
                If ReferralReasonSelect5 IsNot Nothing Then ReferralReasonSelect5.Close()
            Finally
                ' The nested Finally blocks close the connection and dispose the data store even
                ' when closing the reader throws.
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Close the IDataReader instance
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' Disposes the resources held by this DataReader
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
