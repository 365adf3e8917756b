' Reads rows of the Phone table from a SQL Server Compact database as a forward-only IDataReader,
' either every row or the rows matching one GUID column, always sorted by PhoneGUID. Each Open
' method builds a data store through init_reader, takes a connection, runs the same seven-column
' select and returns the reader. The store, connection and reader stay in fields so that Dispose,
' Close or the next Open can release them.
Option Strict Off
Imports Deklarit.Data
Imports System.Data.SqlServerCe
Imports System.Security.Principal
Imports Deklarit.DiagnosticServices
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Microsoft.Practices.EnterpriseLibrary.Common.Configuration
Imports System.Data
Imports vellaLix.MPBF.Common
Imports vellaLix.MPLicense

Namespace MPBF.SQLCE

    ''' <summary>
    ''' Each Open call first disposes the previous Open's data store, connection and reader, then
    ''' builds fresh ones.
    ''' </summary>
    Public Class PhoneDataReader
        Implements IDisposable

        Private scmdbuf As String

        Private m_Disposed As Boolean

        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection
        Private cmPhoneSelect6 As ReadWriteCommand
        ''' <summary>
        ''' This is the reader last handed to the caller and is shared with them, so Dispose closing
        ''' it ends any read the caller still has in progress.
        ''' </summary>
        Private PhoneSelect6 As IDataReader

        Public Sub New()


        End Sub

        Private Sub init_reader()
            ' Dispose does nothing while m_Disposed is True, so a store already released by the
            ' caller's own Dispose or Close is not released a second time here.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()
            dsDefault = New Deklarit.Data.DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub


        Public Function Open() As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            cmPhoneSelect6 = connDefault.GetNewCommand("SELECT TM1.[PhoneGUID], TM1.[PrimaryPhone], TM1.[PhoneNo], TM1.[PhoneExtension], TM1.[PhoneNotes], TM1.[ClientGUID], TM1.[PhoneTypeGUID] FROM [Phone] TM1 ORDER BY TM1.[PhoneGUID] ", False)
            ' With CloseConnection, closing the returned reader also closes its connection, so a
            ' caller that only closes the reader still frees the connection; the data store itself
            ' is disposed only by Dispose, Close or the next Open.
            PhoneSelect6 = cmPhoneSelect6.ExecuteReader(CommandBehavior.CloseConnection)
            Return PhoneSelect6
        End Function

        Public Function OpenByPhoneGUID(ByVal phoneGUID As System.Guid) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            cmPhoneSelect6 = connDefault.GetNewCommand("SELECT TM1.[PhoneGUID], TM1.[PrimaryPhone], TM1.[PhoneNo], TM1.[PhoneExtension], TM1.[PhoneNotes], TM1.[ClientGUID], TM1.[PhoneTypeGUID] FROM [Phone] TM1 WHERE TM1.[PhoneGUID] = ? ORDER BY TM1.[PhoneGUID] ", False)
            ' A parameter is added only when the command has none, so the single ? placeholder is
            ' bound at index 0 and a second parameter is never appended.
            If cmPhoneSelect6.IDbCommand.Parameters.Count = 0 Then
                cmPhoneSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneGUID", SqlDbType.UniqueIdentifier))
            End If
            cmPhoneSelect6.SetParameterGuid(0, phoneGUID)
            PhoneSelect6 = cmPhoneSelect6.ExecuteReader(CommandBehavior.CloseConnection)
            Return PhoneSelect6
        End Function

        Public Function OpenByPhoneTypeGUID(ByVal phoneTypeGUID As System.Guid) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            ' This filters on PhoneTypeGUID, so several rows can match, and they still come back
            ' ordered by PhoneGUID.
            cmPhoneSelect6 = connDefault.GetNewCommand("SELECT TM1.[PhoneGUID], TM1.[PrimaryPhone], TM1.[PhoneNo], TM1.[PhoneExtension], TM1.[PhoneNotes], TM1.[ClientGUID], TM1.[PhoneTypeGUID] FROM [Phone] TM1 WHERE TM1.[PhoneTypeGUID] = ? ORDER BY TM1.[PhoneGUID] ", False)
            If cmPhoneSelect6.IDbCommand.Parameters.Count = 0 Then
                cmPhoneSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("PhoneTypeGUID", SqlDbType.UniqueIdentifier))
            End If
            cmPhoneSelect6.SetParameterGuid(0, phoneTypeGUID)
            PhoneSelect6 = cmPhoneSelect6.ExecuteReader(CommandBehavior.CloseConnection)
            Return PhoneSelect6
        End Function

        Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            cmPhoneSelect6 = connDefault.GetNewCommand("SELECT TM1.[PhoneGUID], TM1.[PrimaryPhone], TM1.[PhoneNo], TM1.[PhoneExtension], TM1.[PhoneNotes], TM1.[ClientGUID], TM1.[PhoneTypeGUID] FROM [Phone] TM1 WHERE TM1.[ClientGUID] = ? ORDER BY TM1.[PhoneGUID] ", False)
            If cmPhoneSelect6.IDbCommand.Parameters.Count = 0 Then
                cmPhoneSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            cmPhoneSelect6.SetParameterGuid(0, clientGUID)
            PhoneSelect6 = cmPhoneSelect6.ExecuteReader(CommandBehavior.CloseConnection)
            Return PhoneSelect6
        End Function

        ''********************************************************************************************
        '' Dispose functionality
        Public Sub Dispose() Implements IDisposable.Dispose

            If Not m_Disposed Then
                m_Disposed = True
                ' The nested Try/Finally runs every step even if an earlier one throws: the
                ' connection is closed when closing the reader fails, and the store is disposed
                ' when either of those fails.
                Try
                    If PhoneSelect6 IsNot Nothing Then PhoneSelect6.Close()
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
            ' Close is an alias for Dispose, so calling both, or either one twice, releases
            ' resources only once until the next Open.
            Dispose()
        End Sub

        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        Private Sub Initialize()
            ' Clearing the flag lets the next Dispose, whether from the caller or from a later
            ' Open, act on the new store.
            m_Disposed = False
            scmdbuf = ""
        End Sub

    End Class


End Namespace
