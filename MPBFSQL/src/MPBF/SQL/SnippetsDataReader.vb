' Opens forward-only readers over the Snippets table, returning either every row or only the row
' matching a given GUID, both ordered by GUID and read WITH (NOLOCK). Each open call first
' disposes any store left from an earlier open on the same instance, then builds a new DataStore
' from the configured connection string, gets a connection and runs the select. The caller reads
' the returned reader and then calls Close or Dispose, which closes the reader, then the
' connection, then disposes the store.
Imports Deklarit.Data
Imports System.Data.SqlClient
Namespace MPBF.SQL
    Public Class SnippetsDataReader
        Implements IDisposable

        Private scmdbuf As String
        Private m_Disposed As Boolean

#Region "DataStore"
        Private dsDefault As DataStore
#End Region

#Region "Connections"
        Private connDefault As ReadWriteConnection
#End Region

#Region "Command Objects"
        Private cmSnippetsSelect5 As ReadWriteCommand
#End Region

#Region "Readers"
        Private SnippetsSelect5 As IDataReader
#End Region

        Public Sub New()
            MyBase.New()
        End Sub

        Private Sub init_reader()
            ' Reopening the same instance releases the earlier reader, connection and store before
            ' new ones replace the fields.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()

            dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

        Public Function Open() As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()
            cmSnippetsSelect5 = connDefault.GetCommand("SELECT TM1.[SnippetGUID], TM1.[SnippetDescription], TM1.[SnippetText] FROM [Snippets] TM1 WITH (NOLOCK) ORDER BY TM1.[SnippetGUID] ", False)
            ' With CloseConnection, closing the returned reader also closes its connection.
            SnippetsSelect5 = cmSnippetsSelect5.ExecuteReader(CommandBehavior.CloseConnection)

            Return SnippetsSelect5
        End Function

        Public Function OpenBySnippetGUID(ByVal snippetGUID As System.Guid) As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection
            cmSnippetsSelect5 = connDefault.GetCommand("SELECT TM1.[SnippetGUID], TM1.[SnippetDescription], TM1.[SnippetText] FROM [Snippets] TM1 WITH (NOLOCK) WHERE TM1.[SnippetGUID] = @SnippetGUID ORDER BY TM1.[SnippetGUID] ", False)
            ' The guard means the GUID parameter is added only when the command has none, so
            ' SetParameter(0) always targets that single parameter.
            If cmSnippetsSelect5.IDbCommand.Parameters.Count = 0 Then cmSnippetsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SnippetGUID", DbType.Guid))
            cmSnippetsSelect5.SetParameter(0, snippetGUID)

            SnippetsSelect5 = cmSnippetsSelect5.ExecuteReader(CommandBehavior.CloseConnection)

            Return SnippetsSelect5
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The flag makes repeated Close or Dispose calls do nothing until init_reader clears
            ' it.
            If Not m_Disposed Then
                m_Disposed = True
                Try
                    If SnippetsSelect5 IsNot Nothing Then SnippetsSelect5.Close()

                Finally
                    ' The nested Finally blocks still close the connection and dispose the store
                    ' if closing the reader throws.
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
