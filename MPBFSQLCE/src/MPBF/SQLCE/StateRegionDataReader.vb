Imports Deklarit
Imports Deklarit.Data
Imports System.Data.SqlServerCe
Namespace MPBF.SQLCE
''' <summary>
''' Callers must Dispose or Close this object to release the reader, connection and data store.
''' </summary>
Public Class StateRegionDataReader
    Implements IDisposable

    Private scmdbuf As String
    Private m_Disposed As Boolean

#Region " Data Declarations "

    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection

    Private cmStateRegionSelect5 As ReadWriteCommand
    Private StateRegionSelect5 As IDataReader

#End Region

#Region " Initialization "
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Call Initialize()
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub
#End Region

    '------------------------------------------------------------------------------------------------------------
    '   Method      -   Open()
    '   Access      -   Public 
    '   Arguments   -   None
    '   Returns     -   ADO.NET IDataReader
    '   Purpose     -   Retrieves data for StateRegion from one or more tables
    '------------------------------------------------------------------------------------------------------------
    Public Function Open() As IDataReader
        ' A new DataStore is built on every open and the disposed flag is cleared, so an instance
        ' can be opened again after Dispose.
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        Dim sqlbuf As String
        sqlbuf = "SELECT TM1.[StateID], TM1.[StateRegion] FROM [StateRegion] TM1 ORDER BY TM1.[StateID] "
        cmStateRegionSelect5 = connDefault.GetNewCommand(sqlbuf, False)
        ' CloseConnection ties the connection to the reader, so closing the returned reader also
        ' closes the connection; Dispose still closes both.
        StateRegionSelect5 = cmStateRegionSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return StateRegionSelect5
    End Function
    '------------------------------------------------------------------------------------------------------------
    '   Method      -   OpenByStateID(ByVal stateID As Integer)
    '   Access      -   Public 
    '   Arguments   -   stateID
    '   Returns     -   ADO.NET IDataReader
    '   Purpose     -   Retrieves those rows from table StateRegion matching in stateID
    '------------------------------------------------------------------------------------------------------------
    Public Function OpenByStateID(ByVal stateID As Integer) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        Dim sqlbuf As String
        ' Every returned row has the same StateID, so the ORDER BY keeps the order of Open without
        ' changing the result.
        sqlbuf = "SELECT TM1.[StateID], TM1.[StateRegion] FROM [StateRegion] TM1 WHERE TM1.[StateID] = ? ORDER BY TM1.[StateID] "
        cmStateRegionSelect5 = connDefault.GetNewCommand(sqlbuf, False)
        ' The single positional parameter is added only when the command has none, so the ?
        ' placeholder gets exactly one value at index 0.
        If cmStateRegionSelect5.IDbCommand.Parameters.Count = 0 Then
            cmStateRegionSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("StateID", SqlDbType.Int))
        End If
        cmStateRegionSelect5.SetParameter(0, stateID)
        StateRegionSelect5 = cmStateRegionSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return StateRegionSelect5
    End Function
    '------------------------------------------------------------------------------------------------------------
    '   Method      -   Dispose()
    '   Access      -   Public 
    '   Arguments   -   none
    '   Returns     -   none
    '   Purpose     -   Closes the DataReader created for this object, closes the Connection
    '                   associated with the placeholder and releases internal resources
    '------------------------------------------------------------------------------------------------------------
    Public Sub Dispose() Implements IDisposable.Dispose
        'check for previous call
        If Not m_Disposed Then
            ' The flag is set before any close, so a second Dispose or Close does nothing, even if
            ' the first one threw.
            m_Disposed = True
            'close the DataReader
            Try
                ' Fields that were never set are skipped. The nested Finally blocks still close the
                ' connection and dispose the store if this Close throws.
                If StateRegionSelect5 IsNot Nothing Then StateRegionSelect5.Close()
            Finally
                'close the Connection
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    'final cleanup
                    Cleanup()
                End Try
            End Try
        End If
    End Sub
    '------------------------------------------------------------------------------------------------------------
    '   Method      -   Close()
    '   Access      -   Public 
    '   Arguments   -   none
    '   Returns     -   none
    '   Purpose     -   Closes the Placeholder 
    '------------------------------------------------------------------------------------------------------------
    Public Sub Close()
        ' Same as Dispose, so it is safe to call more than once.
        Dispose()
    End Sub
    '------------------------------------------------------------------------------------------------------------
    '   Method      -   Cleanup
    '   Access      -   Protected
    '   Arguments   -   none
    '   Returns     -   none
    '   Purpose     -   Releases the instance of the DataStore object
    '------------------------------------------------------------------------------------------------------------
    Protected Sub Cleanup()
        ' Runs last, after the reader and connection are closed.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
    '------------------------------------------------------------------------------------------------------------
    '   Method      -   Initialize
    '   Access      -   Private
    '   Arguments   -   none
    '   Returns     -   none
    '   Purpose     -   Initializes the instance
    '------------------------------------------------------------------------------------------------------------
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub

End Class
End Namespace
