' Opens forward-only readers over the Letters table, returning LetterID, LetterDescription and
' LetterFileLocation ordered by LetterID, for either all rows or one ID. Each Open call first runs
' init_reader, which tears down whatever a previous call left behind and builds a fresh data store
' from the configured connection string. The caller reads the returned reader, then calls Close or
' Dispose, which closes the reader, then the connection, then disposes the store.
Imports vellaLix.MPBF.BFObjects
Imports vellaLix.MPBF.DataObjects
Imports vellaLix.MPBF.Formatter
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient

Namespace MPBF.SQL

    Public Class LettersDataReader
        Implements IDisposable

        Dim scmdbuf As String

        Private Sub Initialize()
            m_Disposed = False
            scmdbuf = ""
        End Sub

        Private Sub init_reader()
            ' A store left by an earlier Open means its reader and connection may still be open,
            ' so they are closed before being replaced; an instance therefore holds at most one
            ' live reader.
            If dsDefault IsNot Nothing Then
                Me.Dispose()
                LettersSelect5 = Nothing
                connDefault = Nothing
            End If
            Initialize()
            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

        Private m_Disposed As Boolean
        Dim dsDefault As Deklarit.Data.DataStore
        Dim connDefault As Deklarit.Data.ReadWriteConnection
        Dim cmLettersSelect5 As Deklarit.Data.ReadWriteCommand
        Dim LettersSelect5 As IDataReader

        Public Function Open() As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            ' NOLOCK reads without taking shared locks, so rows from uncommitted transactions can
            ' appear.
            cmLettersSelect5 = connDefault.GetCommand("SELECT TM1.[LetterID], TM1.[LetterDescription], TM1.[LetterFileLocation] FROM [Letters] TM1 WITH (NOLOCK) ORDER BY TM1.[LetterID] ", False)
            ' With CloseConnection, closing the returned reader also closes its connection.
            LettersSelect5 = cmLettersSelect5.ExecuteReader(CommandBehavior.CloseConnection)
            Return LettersSelect5
        End Function

        Public Function OpenByLetterID(ByVal letterID As Integer) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            cmLettersSelect5 = connDefault.GetCommand("SELECT TM1.[LetterID], TM1.[LetterDescription], TM1.[LetterFileLocation] FROM [Letters] TM1 WITH (NOLOCK) WHERE TM1.[LetterID] = @LetterID ORDER BY TM1.[LetterID] ", False)
            ' The parameter is added only when the command has none, and SetParameter(0) relies on
            ' @LetterID sitting at index 0.
            If cmLettersSelect5.IDbCommand.Parameters.Count = 0 Then
                cmLettersSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LetterID", DbType.Int32))
            End If
            cmLettersSelect5.SetParameter(0, letterID)
            LettersSelect5 = cmLettersSelect5.ExecuteReader(CommandBehavior.CloseConnection)
            Return LettersSelect5
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The flag turns repeat calls into no-ops until Initialize resets it; the nested
            ' Finally blocks still close the connection and dispose the store if an earlier close
            ' throws.
            If Not Me.m_Disposed Then
                Me.m_Disposed = True
                Try
                    If LettersSelect5 IsNot Nothing Then LettersSelect5.Close()
                Finally
                    Try
                        If connDefault IsNot Nothing Then connDefault.Close()
                    Finally
                        Me.Cleanup()
                    End Try
                End Try
            End If
        End Sub

        Public Sub Close()
            Me.Dispose()
        End Sub

        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

    End Class

End Namespace
