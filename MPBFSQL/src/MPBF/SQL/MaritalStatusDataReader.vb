' Reads rows of the MaritalStatus table, either all of them or the one matching a GUID, and hands
' the caller a live IDataReader ordered by MaritalStatusGUID. Each open call rebuilds a DataStore,
' takes a connection from it and runs a fixed SQL query, so an instance holds at most one open
' reader at a time. The caller must call Close or Dispose afterwards to release the reader,
' connection and DataStore.
Option Strict On
Option Explicit On

Imports Deklarit.Data
Imports System.Data.SqlClient
Imports vellaLix.MPBF.SQL

Namespace MPBF.SQL

    Public Class MaritalStatusDataReader
        Implements IDisposable

        'Private declarations
        Private scmdbuf As String 
        Private m_Disposed As Boolean
        
        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection
        
        Private cmMaritalStatusSelect5 As ReadWriteCommand
        Private MaritalStatusSelect5 As IDataReader

        Private Sub init_reader()
            
            ' A reader left from an earlier open call is released before a new one is built; the
            ' fields are then cleared so a later Dispose does not close them a second time.
            If dsDefault IsNot Nothing Then
                Dispose()
                MaritalStatusSelect5 = Nothing
                connDefault = Nothing
            End If
            
            Initialize()
            
            dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            
            ' Dispose left the flag True, so it is reset here; otherwise the next Dispose would
            ' skip releasing the new reader.
            m_Disposed = False
            
        End Sub
        
        Public Function Open() As IDataReader
        
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()
            
            ' WITH (NOLOCK) reads without taking shared locks, so rows from uncommitted
            ' transactions can appear.
            cmMaritalStatusSelect5 = connDefault.GetCommand( _
                "SELECT TM1.[MaritalStatusGUID], TM1.[MaritalStatus] " & _
                "FROM [MaritalStatus] TM1 WITH (NOLOCK) " & _
                "ORDER BY TM1.[MaritalStatusGUID] ", False)
            
            ' CloseConnection ties the connection to the reader, so closing the returned reader
            ' also closes its connection.
            MaritalStatusSelect5 = cmMaritalStatusSelect5.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
            
            Return MaritalStatusSelect5

        End Function
        
        Public Function OpenByMaritalStatusGUID(ByVal maritalStatusGUID As System.Guid) As IDataReader
        
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            
            cmMaritalStatusSelect5 = connDefault.GetCommand( _
                "SELECT TM1.[MaritalStatusGUID], TM1.[MaritalStatus] " & _
                "FROM [MaritalStatus] TM1 WITH (NOLOCK) " & _
                "WHERE TM1.[MaritalStatusGUID] = @MaritalStatusGUID " & _
                "ORDER BY TM1.[MaritalStatusGUID] ", False)
            
            ' The parameter is added only when the command has none, which avoids adding a
            ' duplicate; SetParameterGuid then fills position 0.
            If cmMaritalStatusSelect5.IDbCommand.Parameters.Count = 0 Then
                cmMaritalStatusSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", System.Data.DbType.Guid))
            End If
            cmMaritalStatusSelect5.SetParameterGuid(0, maritalStatusGUID)
            MaritalStatusSelect5 = cmMaritalStatusSelect5.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
            
            Return MaritalStatusSelect5

        End Function

#Region "IDisposable implementation"

        Public Overloads Sub Dispose() Implements IDisposable.Dispose
            
            ' The flag turns repeated Dispose or Close calls into no-ops.
            If Not m_Disposed Then

                m_Disposed = True

                ' The nested Try/Finally blocks make sure the connection close and Cleanup still
                ' run when closing the reader throws.
                Try
                    If MaritalStatusSelect5 IsNot Nothing Then MaritalStatusSelect5.Close()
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

        ' Release all managed resources
        Protected Sub Cleanup()
            
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
            
        End Sub

#End Region

        ' Initialize all local variables and states
        Private Sub Initialize()
          
            m_Disposed = False
            
            scmdbuf = ""
            
        End Sub
        
    End Class
    
End Namespace
