' Reads rows of the Letters table (ID, description, file location) through a DataStore over SQL
' Server CE and returns the open IDataReader to the caller. Each open first releases any earlier
' store, builds a new DataStore, then runs its query. The caller must Close or Dispose this object
' to free the reader, connection and store.
Imports Deklarit.Data
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE

    Public Class LettersDataReader : Implements IDisposable

        Private scmdbuf As String

        Private m_Disposed As Boolean

        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection

        Private cmLettersSelect5 As ReadWriteCommand

        Private LettersSelect5 As IDataReader

        Public Sub New()
        End Sub


        Private Sub init_reader()
            ' Releases the earlier reader, connection and store before the fields are reused; if
            ' Dispose already ran, the m_Disposed flag makes this call do nothing.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()
            dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub




        Public Function Open() As IDataReader

            init_reader()

            connDefault = dsDefault.GetReadWriteConnection

            cmLettersSelect5 = connDefault.GetNewCommand("SELECT TM1.[LetterID], TM1.[LetterDescription], TM1.[LetterFileLocation] FROM [Letters] TM1 ORDER BY TM1.[LetterID] ", False)

            ' With CloseConnection, closing the returned reader also closes its connection.
            LettersSelect5 = cmLettersSelect5.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

            Return LettersSelect5

        End Function

        Public Function OpenByLetterID(ByVal letterID As Integer) As IDataReader

            init_reader()

            connDefault = dsDefault.GetReadWriteConnection

            cmLettersSelect5 = connDefault.GetNewCommand("SELECT TM1.[LetterID], TM1.[LetterDescription], TM1.[LetterFileLocation] FROM [Letters] TM1 WHERE TM1.[LetterID] = ? ORDER BY TM1.[LetterID] ", False)
            ' The parameter is added only when the command has none, so position 0 matches the
            ' single ? placeholder.
            If cmLettersSelect5.IDbCommand.Parameters.Count = 0 Then
                cmLettersSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("LetterID", SqlDbType.Int))
            End If
            cmLettersSelect5.SetParameter(0, letterID)

            LettersSelect5 = cmLettersSelect5.ExecuteReader(System.Data.CommandBehavior.CloseConnection)


            Return LettersSelect5

        End Function

        Public Sub Dispose() Implements IDisposable.Dispose

            ' The flag is set before closing, so later calls do nothing; the nested Finally blocks
            ' still close the connection and run Cleanup if an earlier close throws.
            If Not m_Disposed Then

                m_Disposed = True
                Try

                    If LettersSelect5 IsNot Nothing Then LettersSelect5.Close()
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
            m_Disposed = False
            scmdbuf = ""

        End Sub

    End Class

End Namespace
