' Opens forward-only readers over the MedicalConditions table, either every row or only rows whose
' GUID matches, both ordered by GUID and read WITH (NOLOCK). Each Open call first tears down any
' earlier reader, connection and data store through init_reader, then builds a fresh DataStore
' from Configuration.ConnectionString. Dispose (or Close) closes the reader, then the connection,
' then disposes the store, with nested Finally blocks so later steps still run if an earlier one
' throws.
Imports Deklarit.Data
Imports MPLicense

Namespace MPBF.SQL
    Public Class MedicalConditionsDataReader
        Implements IDisposable

        'Buffer to hold SQL statement
        Private scmdbuf As String

        Private m_Disposed As Boolean
        Private dsDefault As Deklarit.Data.DataStore
        Private connDefault As Deklarit.Data.ReadWriteConnection

        Private cmMedicalConditionsSelect5 As Deklarit.Data.ReadWriteCommand
        Private MedicalConditionsSelect5 As IDataReader

        Private Sub init_reader()
            ' Calling Open a second time closes the reader returned by the first call, so only one
            ' reader is live per instance.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()

            dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

        Public Function Open() As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection    'This is the top connection
            cmMedicalConditionsSelect5 = connDefault.GetCommand("SELECT TM1.[MedicalConditionGUID], TM1.[MedicalConditionDescription] FROM [MedicalConditions] TM1 WITH (NOLOCK) ORDER BY TM1.[MedicalConditionGUID] ", False)
            ' With CloseConnection, closing the returned reader also closes the connection, but
            ' the DataStore is disposed only through Dispose or Close.
            MedicalConditionsSelect5 = cmMedicalConditionsSelect5.ExecuteReader(CommandBehavior.CloseConnection)
            Return MedicalConditionsSelect5
        End Function

        Public Function OpenByMedicalConditionGUID(ByVal medicalConditionGUID As System.Guid) As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection    'This is the top connection

            cmMedicalConditionsSelect5 = connDefault.GetCommand("SELECT TM1.[MedicalConditionGUID], TM1.[MedicalConditionDescription] FROM [MedicalConditions] TM1 WITH (NOLOCK) WHERE TM1.[MedicalConditionGUID] = @MedicalConditionGUID ORDER BY TM1.[MedicalConditionGUID] ", False)

            ' The parameter is added only when the command has none, which keeps it at index 0 for
            ' SetParameter(0, ...) below.
            If cmMedicalConditionsSelect5.IDbCommand.Parameters.Count = 0 Then
                cmMedicalConditionsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionGUID", DbType.Guid))
            End If

            cmMedicalConditionsSelect5.SetParameter(0, medicalConditionGUID)

            MedicalConditionsSelect5 = cmMedicalConditionsSelect5.ExecuteReader(CommandBehavior.CloseConnection)

            Return MedicalConditionsSelect5
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            'Do not allow this method to be called twice
            If Not m_Disposed Then
                ' This is set before anything is closed, so a repeated call does nothing, even if
                ' a Close below throws.
                m_Disposed = True
                Try
                    If MedicalConditionsSelect5 IsNot Nothing Then MedicalConditionsSelect5.Close()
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
            ' Close is the same as Dispose, so a closed instance can still be reopened by Open.
            Dispose()
        End Sub

        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        'Sub to perform initiailization tasks
        Private Sub Initialize()
            m_Disposed = False
            scmdbuf = ""
        End Sub
    End Class
End Namespace
