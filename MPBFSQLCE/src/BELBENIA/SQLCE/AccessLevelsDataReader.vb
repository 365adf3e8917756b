' Reads rows of the AccessLevels table, either every row or only the rows whose AccessLevelID
' matches, sorted by AccessLevelID, and returns them as an open IDataReader. Each Open call first
' releases the store, connection and reader left by any earlier call. It then builds a new
' DataStore from Configuration.ConnectionString and runs its query with
' CommandBehavior.CloseConnection. Dispose, or Close which calls it, closes the reader, then the
' connection, and then disposes the store.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
imports Deklarit.Data
Imports Deklarit.Security
Imports System.Security.Cryptography



Namespace MPBF.SQLCE

    Public Class AccessLevelsDataReader
        Implements IDisposable


#Region " Private Members "

        Private scmdbuf As String
        Private m_Disposed As Boolean
        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection

        Private cmAccessLevelsSelect5 As ReadWriteCommand
        Private AccessLevelsSelect5 As IDataReader


#End Region


#Region " Constructor Method "

        Public Sub New()

        End Sub

        Private Sub init_reader()
            ' The earlier reader and connection are released before being replaced. Dispose only
            ' acts if m_Disposed is still False.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()


            Me.dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)


            ' Clearing the flag lets the next Dispose run again, even when an earlier Dispose had
            ' set it to True.
            m_Disposed = False
        End Sub

#End Region


#Region " Method Open "

        Public Function Open() As IDataReader

            init_reader()

            Me.connDefault = dsDefault.GetReadWriteConnection


            cmAccessLevelsSelect5 = connDefault.GetNewCommand("SELECT TM1.[AccessLevelID], TM1.[AccessLevel] FROM [AccessLevels] TM1 ORDER BY TM1.[AccessLevelID] ", False)

            ' With CloseConnection, closing the returned reader also closes its connection.
            AccessLevelsSelect5 = cmAccessLevelsSelect5.ExecuteReader(CommandBehavior.CloseConnection)


            Open = AccessLevelsSelect5

        End Function

        Public Function OpenByAccessLevelID(ByVal accessLevelID As Integer) As IDataReader

            init_reader()

            Me.connDefault = dsDefault.GetReadWriteConnection


            cmAccessLevelsSelect5 = connDefault.GetNewCommand("SELECT TM1.[AccessLevelID], TM1.[AccessLevel] FROM [AccessLevels] TM1 WHERE TM1.[AccessLevelID] = ? ORDER BY TM1.[AccessLevelID] ", False)

            ' The Int parameter is added only when the command has none, so SetParameter(0, ...)
            ' fills the positional ? placeholder with the ID.
            If cmAccessLevelsSelect5.IDbCommand.Parameters.Count = 0 Then

                cmAccessLevelsSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("AccessLevelID", SqlDbType.Int))

            End If

            cmAccessLevelsSelect5.SetParameter(0, accessLevelID)

            AccessLevelsSelect5 = cmAccessLevelsSelect5.ExecuteReader(CommandBehavior.CloseConnection)


            OpenByAccessLevelID = AccessLevelsSelect5

        End Function

#End Region


#Region " IDisposable "

        Public Sub Dispose() Implements IDisposable.Dispose

            ' The flag makes repeated Dispose or Close calls do nothing until the next Open.
            If Not Me.m_Disposed Then
                Me.m_Disposed = True

                ' The nested Try/Finally blocks close the connection and dispose the store even if
                ' closing the reader throws.
                Try
                    If AccessLevelsSelect5 IsNot Nothing Then AccessLevelsSelect5.Close()

                Finally
                    Try
                        If connDefault IsNot Nothing Then connDefault.Close()

                    Finally
                        Cleanup()

                    End Try
                End Try
            End If
        End Sub

#End Region

#Region " Methods Close, Finalize, Dispose "

        Public Sub Close()
            Dispose()
        End Sub

#End Region


#Region " Protected Methods "

        Protected Sub Cleanup()
            If Me.dsDefault IsNot Nothing Then Me.dsDefault.Dispose()
        End Sub

#End Region


#Region " Private Methods "

        Private Sub Initialize()
            m_Disposed = False
            scmdbuf = ""
        End Sub

#End Region

    End Class
End Namespace
