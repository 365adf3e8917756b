' Opens forward-only readers over the InsuranceType table, returning either all rows or the rows
' matching one InsuranceTypeID, ordered by InsuranceTypeID. Each Open call first releases any data
' store left from an earlier call and builds a new one from the configured connection string. It
' then gets a connection, builds the command and returns its reader. The reader, connection and
' data store stay in fields, so Dispose or Close can release them in that order.
Namespace MPBF.SQLCE

Public Class InsuranceTypeDataReader
    Implements System.IDisposable
    Private scmdbuf As String
#Region " Instance Members -- Object Name - [InsuranceType] "

	Private m_Disposed As Boolean
	Private dsDefault As Deklarit.Data.DataStore
	Private connDefault As Deklarit.Data.ReadWriteConnection

    Private cmInsuranceTypeSelect5 As Deklarit.Data.ReadWriteCommand
    Private InsuranceTypeSelect5 As System.Data.IDataReader

#End Region

    Private Sub init_reader()
        ' A data store left by an earlier Open is released first. If Dispose already ran,
        ' m_Disposed is True and this call does nothing.
        If dsDefault IsNot Nothing Then Dispose()

        Initialize()
        dsDefault = New Deklarit.Data.DataStore _
           (New Deklarit.Data.SqlCeHandler, _
            Configuration.ConnectionString, _
             DeklaritTransaction.TransactionSlotName)

        ' Mark the InsuranceTypeDataReader instance as alive
        m_Disposed = False
    End Sub

	Public Function Open() As System.Data.IDataReader
        init_reader()

		connDefault = dsDefault.GetReadWriteConnection
        cmInsuranceTypeSelect5 = connDefault.GetNewCommand("SELECT TM1.[InsuranceTypeID], TM1.[InsuranceType] FROM [InsuranceType] TM1 ORDER BY TM1.[InsuranceTypeID] ", False)
        InsuranceTypeSelect5 = cmInsuranceTypeSelect5.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

        Return InsuranceTypeSelect5
	End Function

	Public Function OpenByInsuranceTypeID(ByVal insuranceTypeID As Integer) As System.Data.IDataReader
        init_reader()

		connDefault = dsDefault.GetReadWriteConnection
        cmInsuranceTypeSelect5 = connDefault.GetNewCommand("SELECT TM1.[InsuranceTypeID], TM1.[InsuranceType] FROM [InsuranceType] TM1 WHERE TM1.[InsuranceTypeID] = ? ORDER BY TM1.[InsuranceTypeID] ", False)

		' A parameter is added only when the command has none, so SetParameter at index 0 always
		' has a slot to fill.
		If cmInsuranceTypeSelect5.IDbCommand.Parameters.Count = 0 Then
			cmInsuranceTypeSelect5.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("InsuranceTypeID", System.Data.SqlDbType.Int))
		End If
		cmInsuranceTypeSelect5.SetParameter(0, insuranceTypeID)

		InsuranceTypeSelect5 = cmInsuranceTypeSelect5.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
		
		Return InsuranceTypeSelect5
	End Function

#Region " IDisposable Interface "

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Me.m_Disposed Then
            ' Mark the object as disposed so that it may not longer be used
            Me.m_Disposed = True
            ' The nested Try/Finally blocks make sure the connection close and Cleanup still run
            ' even if closing the reader throws.
            Try
                If InsuranceTypeSelect5 IsNot Nothing Then InsuranceTypeSelect5.Close()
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
        ' Close is the same as Dispose, so a second call after either one does nothing.
        Me.Dispose()
    End Sub

#End Region

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub


#Region " Other Methods "
    Private Sub Initialize()
        Me.m_Disposed = False
        scmdbuf = ""
    End Sub

#End Region

End Class
End Namespace
