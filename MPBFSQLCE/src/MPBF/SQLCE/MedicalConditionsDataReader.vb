' Opens forward-only readers over the MedicalConditions table, returning either every row or the
' rows matching one GUID, ordered by GUID. Each Open call first releases any earlier reader,
' connection and store, then builds a fresh DataStore, so one instance holds one live reader at a
' time. Close or Dispose releases the reader, then the connection, then the store.
Option Strict Off
Option Explicit On

Imports Deklarit.Data
Imports Deklarit.Data.SqlServerCe
Imports System.Data.SqlServerCe
Imports vellaLix.MPBF.SQLCE.DeklaritTransaction

Imports Microsoft.VisualBasic


Namespace MPBF.SQLCE
Public Class MedicalConditionsDataReader
    Implements IDisposable

    Dim scmdbuf As String

    Dim m_Disposed As Boolean
    Dim dsDefault As DataStore

    Dim connDefault As ReadWriteConnection
    Dim cmMedicalConditionsSelect4 As ReadWriteCommand
    Dim MedicalConditionsSelect4 As System.Data.IDataReader


    Private Sub init_reader()
        ' Releases the prior reader, connection and store before their fields are overwritten.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, TransactionSlotName)


        ' Re-arms the flag so the next Dispose releases this new store.
        m_Disposed = False
    End Sub


    Public Function Open() As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection

        cmMedicalConditionsSelect4 = connDefault.GetNewCommand("SELECT TM1.[MedicalConditionGUID], TM1.[MedicalConditionDescription] FROM [MedicalConditions] TM1 ORDER BY TM1.[MedicalConditionGUID] ", False)
        ' CloseConnection asks that closing the returned reader also close its connection.
        MedicalConditionsSelect4 = cmMedicalConditionsSelect4.ExecuteReader(CommandBehavior.CloseConnection)

        Return MedicalConditionsSelect4
    End Function

    Public Function OpenByMedicalConditionGUID(ByVal medicalConditionGUID As Guid) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection

        cmMedicalConditionsSelect4 = connDefault.GetNewCommand("SELECT TM1.[MedicalConditionGUID], TM1.[MedicalConditionDescription] FROM [MedicalConditions] TM1 WHERE TM1.[MedicalConditionGUID] = ? ORDER BY TM1.[MedicalConditionGUID] ", False)
        ' The parameter is added only when the command has none, so it is never added twice.
        ' SetParameter then fills position 0, matching the single ? placeholder.
        If cmMedicalConditionsSelect4.IDbCommand.Parameters.Count = 0 Then
            cmMedicalConditionsSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("MedicalConditionGUID", SqlDbType.UniqueIdentifier))
        End If
        cmMedicalConditionsSelect4.SetParameter(0, medicalConditionGUID)
        MedicalConditionsSelect4 = cmMedicalConditionsSelect4.ExecuteReader(CommandBehavior.CloseConnection)

        Return MedicalConditionsSelect4
    End Function


    Public Sub Dispose() Implements IDisposable.Dispose
        ' Repeated Close or Dispose calls do nothing until init_reader resets the flag.
        If Not m_Disposed Then
            m_Disposed = True

            ' The nested Finally blocks still close the connection and dispose the store if
            ' closing the reader throws.
            Try

                If MedicalConditionsSelect4 IsNot Nothing Then MedicalConditionsSelect4.Close()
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
