' Reads ReferralReason rows (GUID, abbreviation, reason text) from a SQL Server Compact store and
' returns a live IDataReader over either all rows or the rows matching one GUID, ordered by GUID.
' Each open call first runs init_reader, which disposes anything from an earlier open and builds a
' fresh DataStore. It then takes the store's connection and executes a command. The object holds
' the reader, connection and store until Dispose or Close releases them in that order.
Imports vellaLix.MPBF.SQLCE
Namespace MPBF.SQLCE
    Public Class ReferralReasonDataReader
        Implements IDisposable
        Private scmdbuf As String
        Private m_Disposed As Boolean
        Private dsDefault As Deklarit.Data.DataStore
        Private connDefault As Deklarit.Data.ReadWriteConnection
        Private cmReferralReasonSelect4 As Deklarit.Data.ReadWriteCommand
        Private ReferralReasonSelect4 As IDataReader

        Private Sub init_reader()
            ' Releases the previous open's reader, connection and store before rebuilding, so
            ' reusing the object for a second query leaves nothing open.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()
            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), vellaLix.MPBF.SQLCE.Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

        Public Function Open() As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            cmReferralReasonSelect4 = connDefault.GetNewCommand("SELECT TM1.[ReferralReasonGUID], TM1.[ReferralReasonAbbreviation], TM1.[ReferralReason] FROM [ReferralReason] TM1 ORDER BY TM1.[ReferralReasonGUID] ", False)
            ' With CloseConnection, closing the returned reader also closes the connection, so
            ' callers may close either the reader or this object.
            ReferralReasonSelect4 = cmReferralReasonSelect4.ExecuteReader(CommandBehavior.CloseConnection)
            Return ReferralReasonSelect4
        End Function

        Public Function OpenByReferralReasonGUID(ByVal referralReasonGUID As System.Guid) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            cmReferralReasonSelect4 = connDefault.GetNewCommand("SELECT TM1.[ReferralReasonGUID], TM1.[ReferralReasonAbbreviation], TM1.[ReferralReason] FROM [ReferralReason] TM1 WHERE TM1.[ReferralReasonGUID] = ? ORDER BY TM1.[ReferralReasonGUID] ", False)
            If cmReferralReasonSelect4.IDbCommand.Parameters.Count = 0 Then
                cmReferralReasonSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ReferralReasonGUID", SqlDbType.UniqueIdentifier))
            End If
            cmReferralReasonSelect4.SetParameterGuid(0, referralReasonGUID)
            ReferralReasonSelect4 = cmReferralReasonSelect4.ExecuteReader(CommandBehavior.CloseConnection)
            Return ReferralReasonSelect4
        End Function

#Region "       Dispose and Clean up"

        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Repeated Dispose or Close calls do nothing until the next open clears the flag.
            If Not (m_Disposed) Then
                m_Disposed = True
                ' The nested Finally blocks still close the connection and dispose the store if
                ' closing the reader throws.
                Try
                    If Me.ReferralReasonSelect4 IsNot Nothing Then Me.ReferralReasonSelect4.Close()
                Finally
                    Try
                        If Me.connDefault IsNot Nothing Then Me.connDefault.Close()
                    Finally
                        Me.Cleanup()
                    End Try
                End Try
            End If
        End Sub

        Public Sub Close()
            Dispose()
        End Sub
        ' Performs management of object creation/initialization
        Private Sub Initialize()
            m_Disposed = False
            'START USER CODE --> Place any required object creation/initialization here
            scmdbuf = ""
            'END USER CODE
        End Sub
#End Region
    End Class
End Namespace
