' Opens forward-only readers over the ServeSize table (ServeSizeID, Measure, GramWeight, FoodID),
' either every row or the rows matching one ServeSizeID or FoodID, always ordered by ServeSizeID.
' Each Open method first calls init_reader, which disposes any earlier state and builds a fresh
' DataStore. It then takes a connection from that store, builds the SQL command and returns the
' executed reader. Close or Dispose on this object closes that reader, its connection and the
' store.
Imports Deklarit.Data
Imports Deklarit.DateAndTime
Imports Deklarit.Text
Imports System
Imports System.Data
Imports System.Data.SqlClient

Namespace MPBF.SQLCE
    Public Class ServeSizeDataReader
        Implements IDisposable

        Private scmdbuf As String
        ''' <summary>
        ''' Set once the close sequence has run for the current reader, and cleared again by
        ''' init_reader and Initialize.
        ''' </summary>
        Private m_Disposed As Boolean

        ' Fields
        Private dsDefault As Deklarit.Data.DataStore
        Private connDefault As Deklarit.Data.ReadWriteConnection
        Private cmServeSizeSelect6 As Deklarit.Data.ReadWriteCommand
        Private ServeSizeSelect6 As IDataReader

        ' Methods
        Private Sub init_reader()
            ' Dispose does nothing when the flag is already set, so a reader already released by
            ' Close is not closed twice.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()

            ' Each Open call builds a new store; a reader still open is disposed first.
            dsDefault = New Deklarit.Data.DataStore( _
                New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, _
                DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

        Public Function Open() As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            cmServeSizeSelect6 = connDefault.GetNewCommand( _
            "SELECT TM1.[ServeSizeID], TM1.[Measure], TM1.[GramWeight], TM1.[FoodID] FROM [ServeSize] TM1 ORDER BY TM1.[ServeSizeID] ", _
            False)
            ' With CloseConnection, closing the returned reader also closes its connection, so a
            ' caller that only closes the reader still releases it.
            ServeSizeSelect6 = cmServeSizeSelect6.ExecuteReader(CommandBehavior.CloseConnection)

            Return ServeSizeSelect6
        End Function

        Public Function OpenByServeSizeID(ByVal serveSizeID As Integer) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            cmServeSizeSelect6 = connDefault.GetNewCommand( _
            "SELECT TM1.[ServeSizeID], TM1.[Measure], TM1.[GramWeight], TM1.[FoodID] FROM [ServeSize] TM1 WHERE TM1.[ServeSizeID] = ? ORDER BY TM1.[ServeSizeID] ", _
            False)
            ' A parameter is added only when the command has none. SetParameter(0, ...) then fills
            ' the first slot, which binds the single ? placeholder.
            If (cmServeSizeSelect6.IDbCommand.Parameters.Count = 0) Then
                cmServeSizeSelect6.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ServeSizeID", SqlDbType.Int))
            End If
            cmServeSizeSelect6.SetParameter(0, serveSizeID)
            ServeSizeSelect6 = cmServeSizeSelect6.ExecuteReader(CommandBehavior.CloseConnection)

            Return ServeSizeSelect6
        End Function


        Public Function OpenByFoodID(ByVal foodID As String) As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection
            cmServeSizeSelect6 = connDefault.GetNewCommand( _
             "SELECT TM1.[ServeSizeID], TM1.[Measure], TM1.[GramWeight], TM1.[FoodID] FROM [ServeSize] TM1 WHERE TM1.[FoodID] = ? ORDER BY TM1.[ServeSizeID] ", _
                False)
            If (cmServeSizeSelect6.IDbCommand.Parameters.Count = 0) Then
                ' FoodID is bound as fixed-length NChar of 8 characters.
                cmServeSizeSelect6.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("FoodID", SqlDbType.NChar, 8))
            End If
            cmServeSizeSelect6.SetParameter(0, foodID)
            ServeSizeSelect6 = cmServeSizeSelect6.ExecuteReader(CommandBehavior.CloseConnection)

            Return ServeSizeSelect6
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If Not m_Disposed Then
                m_Disposed = True
                ' The nested Finally blocks make the connection close and Cleanup run even when
                ' closing the reader throws.
                Try
                    If ServeSizeSelect6 IsNot Nothing Then ServeSizeSelect6.Close()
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
            Dispose()
        End Sub

        Protected Sub Cleanup()
            ' The field keeps pointing at the disposed store. The next init_reader therefore still
            ' calls Dispose, which the flag turns into a no-op.
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        Private Sub Initialize()
            m_Disposed = False
            scmdbuf = ""
        End Sub

    End Class

End Namespace
