' Reads rows of the ClientMedicalConditions table from a SQL Server Compact database and returns
' them as an IDataReader, either all rows or only those matching one GUID column. Every Open
' method follows the same path. First, init_reader releases earlier resources and builds a fresh
' data store. Then a read-write connection is taken from that store, and a SELECT ordered by
' ClientMedicalConditionGUID is created on it. Finally, the command is executed with
' CommandBehavior.CloseConnection. The store, connection, command and reader of the latest call
' live in fields, and Dispose or Close releases them in reader, connection, store order.
Namespace MPBF.SQLCE
''' <summary>
''' Opens one reader over ClientMedicalConditions at a time. Each Open call first disposes the
''' previous Open's reader, connection and data store, then replaces them.
''' </summary>
Public Class ClientMedicalConditionsDataReader
    Implements System.IDisposable

    Private scmdbuf As String
    ''' <summary>
    ''' Guards Dispose so its release steps run at most once per Open; init_reader and Initialize
    ''' set it back to False.
    ''' </summary>
    Private m_Disposed As Boolean
    Dim dsDefault As Deklarit.Data.DataStore
    Dim connDefault As Deklarit.Data.ReadWriteConnection

    Private cmClientMedicalConditionsSelect6 As Deklarit.Data.ReadWriteCommand
    Private ClientMedicalConditionsSelect6 As System.Data.IDataReader

    ''' <summary>
    ''' Dispose runs only when a store already exists, so the first Open skips it. When the caller
    ''' has already disposed, the guard flag turns that call into a no-op. The flag is reset before
    ''' the new store is built so the next Dispose does real work.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Public Function Open() As System.Data.IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        cmClientMedicalConditionsSelect6 = connDefault.GetNewCommand("SELECT TM1.[ClientMedicalConditionGUID], TM1.[ClientGUID], TM1.[MedicalConditionGUID] FROM [ClientMedicalConditions] TM1 ORDER BY TM1.[ClientMedicalConditionGUID] ", False)
        ' CloseConnection ties the connection to the reader, so a caller that only closes the
        ' returned reader also has the connection closed.
        ClientMedicalConditionsSelect6 = cmClientMedicalConditionsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientMedicalConditionsSelect6
    End Function

    Public Function OpenByClientMedicalConditionGUID(ByVal clientMedicalConditionGUID As System.Guid) As System.Data.IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        cmClientMedicalConditionsSelect6 = connDefault.GetNewCommand("SELECT TM1.[ClientMedicalConditionGUID], TM1.[ClientGUID], TM1.[MedicalConditionGUID] FROM [ClientMedicalConditions] TM1 WHERE TM1.[ClientMedicalConditionGUID] = ? ORDER BY TM1.[ClientMedicalConditionGUID] ", False)
        ' The query has a single positional placeholder, so one UniqueIdentifier parameter is
        ' added, and only when the command holds none yet, which avoids a duplicate.
        If cmClientMedicalConditionsSelect6.IDbCommand.Parameters.Count = 0 Then
            cmClientMedicalConditionsSelect6.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientMedicalConditionGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        ' Binds the GUID to index 0, the only placeholder in the query.
        cmClientMedicalConditionsSelect6.SetParameterGuid(0, clientMedicalConditionGUID)
        ClientMedicalConditionsSelect6 = cmClientMedicalConditionsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientMedicalConditionsSelect6
    End Function

    Public Function OpenByMedicalConditionGUID(ByVal medicalConditionGUID As System.Guid) As System.Data.IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        cmClientMedicalConditionsSelect6 = connDefault.GetNewCommand("SELECT TM1.[ClientMedicalConditionGUID], TM1.[ClientGUID], TM1.[MedicalConditionGUID] FROM [ClientMedicalConditions] TM1 WHERE TM1.[MedicalConditionGUID] = ? ORDER BY TM1.[ClientMedicalConditionGUID] ", False)
        If cmClientMedicalConditionsSelect6.IDbCommand.Parameters.Count = 0 Then
            cmClientMedicalConditionsSelect6.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MedicalConditionGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmClientMedicalConditionsSelect6.SetParameter(0, medicalConditionGUID)
        ClientMedicalConditionsSelect6 = cmClientMedicalConditionsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientMedicalConditionsSelect6
    End Function

    Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As System.Data.IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        cmClientMedicalConditionsSelect6 = connDefault.GetNewCommand("SELECT TM1.[ClientMedicalConditionGUID], TM1.[ClientGUID], TM1.[MedicalConditionGUID] FROM [ClientMedicalConditions] TM1 WHERE TM1.[ClientGUID] = ? ORDER BY TM1.[ClientMedicalConditionGUID] ", False)
        If cmClientMedicalConditionsSelect6.IDbCommand.Parameters.Count = 0 Then
            cmClientMedicalConditionsSelect6.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmClientMedicalConditionsSelect6.SetParameterGuid(0, clientGUID)
        ClientMedicalConditionsSelect6 = cmClientMedicalConditionsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientMedicalConditionsSelect6
    End Function

#Region "IDisposable Support"
    Public Sub Dispose() Implements System.IDisposable.Dispose
        If Not m_Disposed Then
            ' Set before any release step, so a repeated call returns at once even if a step below
            ' throws.
            m_Disposed = True
            Try
                If ClientMedicalConditionsSelect6 IsNot Nothing Then ClientMedicalConditionsSelect6.Close()


            Finally
                ' The nested Finally blocks make the connection close and the store disposal run
                ' even when closing the reader or the connection throws; the exception still
                ' propagates afterwards.
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()

                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same as Dispose, for callers that expect a Close method.
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub

    Protected Sub Cleanup()
        ' Disposes only the store. The field keeps its reference, so the check in init_reader is
        ' true on every Open after the first.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    'base all Initialization tasks at this point
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub

#End Region

End Class
End Namespace
