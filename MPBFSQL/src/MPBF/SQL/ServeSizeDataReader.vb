' Opens forward-only readers over the ServeSize table and returns them to the caller, either for
' all rows, for one ServeSizeID, or for one FoodID, always ordered by ServeSizeID. Each Open
' method calls init_reader to release any previous store, then builds a fresh store, connection
' and command. It binds the single parameter if needed and executes with CloseConnection. The last
' reader, connection and store are kept in fields, so a second Open closes the reader returned by
' the first one.
Imports System.Data
Imports System.Data.SqlClient
Imports Deklarit.Data

Namespace MPBF.SQL

    Public Class ServeSizeDataReader : Implements IDisposable
        Dim scmdbuf As String
        Private m_Disposed As Boolean

        ''' <summary>
        ''' Replaced on every Open call and disposed by Cleanup.
        ''' </summary>
        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection
        Private cmServeSizeSelect6 As ReadWriteCommand

        Private ServeSizeSelect6 As IDataReader

        Private Sub init_reader()

            ' Releases the previous reader, connection and store before they are replaced, so they
            ' are not left open.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()

            dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

            m_Disposed = False

        End Sub


        Public Function Open() As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()
            ' WITH (NOLOCK) reads without taking shared locks, so rows from uncommitted
            ' transactions can appear in the results.
            cmServeSizeSelect6 = connDefault.GetCommand("SELECT TM1.[ServeSizeID], TM1.[Measure], TM1.[GramWeight], TM1.[FoodID] FROM [ServeSize] TM1 WITH (NOLOCK) ORDER BY TM1.[ServeSizeID] ", False)

            'READER
            ServeSizeSelect6 = cmServeSizeSelect6.ExecuteReader(CommandBehavior.CloseConnection)

            Return ServeSizeSelect6
        End Function

        Public Function OpenByServeSizeID(serveSizeID As Integer) As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()
            cmServeSizeSelect6 = connDefault.GetCommand("SELECT TM1.[ServeSizeID], TM1.[Measure], TM1.[GramWeight], TM1.[FoodID] FROM [ServeSize] TM1 WITH (NOLOCK) WHERE TM1.[ServeSizeID] = @ServeSizeID ORDER BY TM1.[ServeSizeID] ", False)


            ' The parameter is added only when the command has none yet, and SetParameter(0, ...)
            ' relies on it sitting at index 0.
            If cmServeSizeSelect6.IDbCommand.Parameters.Count = 0 Then
                cmServeSizeSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ServeSizeID", System.Data.DbType.Int32))
            End If

            cmServeSizeSelect6.SetParameter(0, serveSizeID)


            'READER
            ServeSizeSelect6 = cmServeSizeSelect6.ExecuteReader(CommandBehavior.CloseConnection)

            Return ServeSizeSelect6
        End Function

        Public Function OpenByFoodID(foodID As String) As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()
            cmServeSizeSelect6 = connDefault.GetCommand("SELECT TM1.[ServeSizeID], TM1.[Measure], TM1.[GramWeight], TM1.[FoodID] FROM [ServeSize] TM1 WITH (NOLOCK) WHERE TM1.[FoodID] = @FoodID ORDER BY TM1.[ServeSizeID] ", False)


            If cmServeSizeSelect6.IDbCommand.Parameters.Count = 0 Then
                ' FoodID is bound as a fixed-length ANSI string of 8 characters.
                cmServeSizeSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", System.Data.DbType.AnsiStringFixedLength, 8))
            End If

            cmServeSizeSelect6.SetParameter(0, foodID)


            'READER
            ServeSizeSelect6 = cmServeSizeSelect6.ExecuteReader(CommandBehavior.CloseConnection)

            Return ServeSizeSelect6
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The flag makes repeated Dispose or Close calls do nothing. The nested Finally blocks
            ' still close the connection and dispose the store if closing the reader throws.
            If Not m_Disposed Then
                m_Disposed = True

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
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub


        Private Sub Initialize()
            ' Clears the flag so that the next Dispose call really releases the new store.
            m_Disposed = False
            scmdbuf = ""
        End Sub

    End Class

End Namespace
