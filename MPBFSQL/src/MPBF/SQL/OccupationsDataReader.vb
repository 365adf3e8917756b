' Opens forward-only readers over the Occupations table, returning either every row or only the
' rows whose OccupationGUID matches a given value, always ordered by OccupationGUID. Each Open
' call first disposes whatever an earlier call left open, then builds a new DataStore from the
' configured connection string, gets a connection and runs the query. The caller reads the
' returned IDataReader; Close or Dispose on this object closes that reader, the connection and the
' store. The queries use NOLOCK, so rows from uncommitted transactions can appear.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports Deklarit.Data
Imports Deklarit.Caching

Namespace MPBF.SQL

    Public Class OccupationsDataReader
        Implements IDisposable


#Region "Member Variables"

        Private scmdbuf As String
        Private m_Disposed As Boolean
        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection
        Private cmOccupationsSelect5 As ReadWriteCommand
        Private OccupationsSelect5 As IDataReader

#End Region


#Region " Constructors "

#End Region


#Region " Private Methods "

        Private Sub init_reader()

            ' Releases the reader, connection and store from a previous Open so the object can be
            ' reused; on the first call every field is Nothing and only Cleanup runs.
            Dispose()

            Initialize()

            'create a datastore
            dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

            m_Disposed = False
        End Sub

#End Region


#Region " Public Methods "

        Public Function Open() As IDataReader

            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()

            cmOccupationsSelect5 = connDefault.GetCommand("SELECT TM1.[OccupationGUID], TM1.[Occupation] " & _
          "FROM [Occupations] TM1 WITH (NOLOCK) " & _
          "ORDER BY TM1.[OccupationGUID] ", False)

            ' With CloseConnection, closing the returned reader on its own also closes the
            ' connection.
            OccupationsSelect5 = cmOccupationsSelect5.ExecuteReader(CommandBehavior.CloseConnection)

            Return OccupationsSelect5

        End Function


        Public Function OpenByOccupationGUID(ByVal occupationGUID As System.Guid) As IDataReader

            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()

            cmOccupationsSelect5 = connDefault.GetCommand("SELECT TM1.[OccupationGUID], TM1.[Occupation] " & _
          "FROM [Occupations] TM1 WITH (NOLOCK) " & _
          "WHERE TM1.[OccupationGUID] = @OccupationGUID " & _
          "ORDER BY TM1.[OccupationGUID] ", False)

            ' The parameter is added only when the command has none, so it is never added twice
            ' and index 0 below always refers to @OccupationGUID.
            If cmOccupationsSelect5.IDbCommand.Parameters.Count = 0 Then
                cmOccupationsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", DbType.Guid))
            End If

            cmOccupationsSelect5.SetParameterGuid(0, occupationGUID)

            OccupationsSelect5 = cmOccupationsSelect5.ExecuteReader(CommandBehavior.CloseConnection)

            Return OccupationsSelect5

        End Function

#End Region


#Region " IDisposable implementation "

        ' This code added to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose

            ' Makes repeated Close or Dispose calls do nothing until init_reader clears the flag
            ' again.
            If Not m_Disposed Then
                m_Disposed = True
                ' The nested Finally blocks still close the connection and dispose the store if
                ' closing the reader throws.
                Try
                    If OccupationsSelect5 IsNot Nothing Then OccupationsSelect5.Close()
                Finally
                    OccupationsSelect5 = Nothing
                    Try
                        If connDefault IsNot Nothing Then connDefault.Close()
                    Finally
                        connDefault = Nothing
                        Cleanup()
                    End Try
                End Try
            End If

        End Sub

        Public Sub Close()
            Dispose()
        End Sub

        Protected Sub Cleanup()

            'Dispose the datastore
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
            dsDefault = Nothing
        End Sub
#End Region

#Region " Init "

        Private Sub Initialize()

            ' Dispose in init_reader set this flag to True; clearing it lets the next Dispose
            ' release the new store.
            m_Disposed = False
            scmdbuf = ""

        End Sub

#End Region

    End Class

End Namespace
