Imports Deklarit.Data
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
''' <summary>
''' Each Open call builds a new DataStore, which Dispose releases.
''' </summary>
Public Class ServeFrequencyDataReader
 Implements IDisposable

Private scmdbuf As String
Private m_Disposed As Boolean

 
'-- Declarations related to the [ServeFrequency] table
Private dsDefault As DataStore
Private connDefault As ReadWriteConnection
Private cmServeFrequencySelect5 As ReadWriteCommand
Private ServeFrequencySelect5 As IDataReader


    Private Sub init_reader()
         If dsDefault IsNot Nothing Then Dispose()
         Initialize()
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False 
    End Sub

    '-- This method initializes the Reader object. It sets the properties
    '-- of the underlying Command object and returns all rows.
    Public Function Open() As IDataReader
init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
          cmServeFrequencySelect5 = connDefault.GetNewCommand(
            "SELECT " & _
            "TM1.[ServeFrequencyID], " & _
            "TM1.[ServeFrequency], " & _
            "TM1.[ServeFrequencyNumeric] " & _
            "FROM [ServeFrequency] TM1" & _
            " ORDER BY TM1.[ServeFrequencyID] " & _
          "", False)
        ' With CloseConnection, closing the returned reader also closes its connection, so the
        ' caller must close the reader or call Close or Dispose.
        ServeFrequencySelect5 = cmServeFrequencySelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return ServeFrequencySelect5
    End Function

    '-- This method initializes the Reader object. It sets the properties
    '-- of the underlying Command object; parameter values are specified
    '-- by the method's signature.
    Public Function OpenByServeFrequencyID(serveFrequencyID As Int32) as IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
                  cmServeFrequencySelect5 = connDefault.GetNewCommand(
            "SELECT " & _
            "TM1.[ServeFrequencyID], " & _
            "TM1.[ServeFrequency], " & _
            "TM1.[ServeFrequencyNumeric] " & _
            "FROM [ServeFrequency] TM1" & _
            " WHERE TM1.[ServeFrequencyID] = ?" & _
            " ORDER BY TM1.[ServeFrequencyID] " & _
          "", False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' it does not get a second one.
        If cmServeFrequencySelect5.IDbCommand.Parameters.Count = 0 Then
               cmServeFrequencySelect5.IDbCommand.Parameters.Add(New SqlCeParameter("ServeFrequencyID", SqlDbType.Int))
        End If
          ' Index 0 binds to the single "?" placeholder in the WHERE clause.
          cmServeFrequencySelect5.SetParameter(0,serveFrequencyID)
        ServeFrequencySelect5 = cmServeFrequencySelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return ServeFrequencySelect5
    End Function

    '-- This method releases resources held by the Reader object.
    Public Sub Dispose() implements IDisposable.Dispose
        ' Later calls do nothing once the flag is set.
        If Not m_Disposed Then
            m_Disposed = True
            ' The nested Finally blocks still close the connection and dispose the DataStore if
            ' closing the reader throws.
            Try
                If ServeFrequencySelect5 IsNot Nothing Then ServeFrequencySelect5.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup
                End Try
            End Try
        End If
    End Sub

    '-- This method is an alternative to the Dispose method.
    Public Sub Close()
        Dispose()
    End Sub

    '-- This method releases resources held by the DataStore object.
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose
    End Sub

    Private Sub Initialize()
        m_Disposed = false
        scmdbuf = ""
    End Sub

End Class
End Namespace
