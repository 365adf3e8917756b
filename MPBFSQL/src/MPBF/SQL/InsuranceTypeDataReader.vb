' Reads the InsuranceType table through forward-only readers, returning either all rows or the row
' matching one InsuranceTypeID, ordered by that ID. Each Open call first runs init_reader, which
' tears down any earlier state and builds a fresh DataStore from the configured connection string.
' The query runs with CloseConnection, so closing the returned reader also closes its connection.
' Dispose closes the reader, then the connection, then the DataStore, and the returned reader is
' usable only until then.
Imports System.Data
Imports Deklarit.Data
Imports DeklaritTransaction = Deklarit.EnterpriseLibrary.Security.DeklaritTransaction
Namespace MPBF.SQL
Public Class InsuranceTypeDataReader
	Implements IDisposable

	Private scmdbuf As String

	' Track whether Dispose has been called.
	Private m_Disposed As Boolean

	' Datastores
	Private dsDefault As Deklarit.Data.DataStore

	' Connections
	Private connDefault As ReadWriteConnection

	' Member Commands
	Private cmInsuranceTypeSelect5 As ReadWriteCommand

	' Member DataReaders
	Private InsuranceTypeSelect5 As IDataReader


	Private Sub init_reader()
		' Reopening on the same instance first releases the previous reader, connection and store,
		' so each instance keeps at most one live reader.
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()

		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, _
		                                  DeklaritTransaction.TransactionSlotName)


		connDefault = Nothing
		InsuranceTypeSelect5 = Nothing
		m_Disposed = False
	End Sub


	Public Function Open() As IDataReader
		init_reader()


		Try
			connDefault = dsDefault.GetReadWriteConnection()

			cmInsuranceTypeSelect5 = connDefault.GetCommand( _
				"SELECT " & _
					"TM1.[InsuranceTypeID], TM1.[InsuranceType] " & _
					"FROM [InsuranceType] TM1 WITH (NOLOCK) " & _
					"ORDER BY TM1.[InsuranceTypeID] " _
				, False)

			' Open main reader
			InsuranceTypeSelect5 = cmInsuranceTypeSelect5.ExecuteReader(CommandBehavior.CloseConnection)
		Catch
			' Any failure while connecting or executing releases what was built so far, then
			' rethrows the original exception unchanged.
			Dispose()
			Throw
		End Try

		Return InsuranceTypeSelect5
	End Function


	Public Function OpenByInsuranceTypeID _
		( _
		ByVal insuranceTypeID As Int32 _
		) As IDataReader
		init_reader()


		Try
			connDefault = dsDefault.GetReadWriteConnection()

			cmInsuranceTypeSelect5 = connDefault.GetCommand( _
				"SELECT " & _
					"TM1.[InsuranceTypeID], TM1.[InsuranceType] " & _
					"FROM [InsuranceType] TM1 WITH (NOLOCK) " & _
					"WHERE TM1.[InsuranceTypeID] = @InsuranceTypeID " & _
					"ORDER BY TM1.[InsuranceTypeID] " _
				, False)

				' The parameter is added only when the command has none, so a command that already
				' carries @InsuranceTypeID gets no duplicate and index 0 still refers to it.
				If cmInsuranceTypeSelect5.IDbCommand.Parameters.Count = 0 Then _
					cmInsuranceTypeSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InsuranceTypeID", DbType.Int32))
				cmInsuranceTypeSelect5.SetParameter(0, insuranceTypeID)

			' Open main reader
			InsuranceTypeSelect5 = cmInsuranceTypeSelect5.ExecuteReader(CommandBehavior.CloseConnection)
		Catch
			Dispose()
			Throw
		End Try

		Return InsuranceTypeSelect5
	End Function


#Region " IDisposable Support "

	' This code added by Visual Basic to correctly implement the disposable pattern.
	Public Sub Dispose() Implements IDisposable.Dispose

		' Repeated Dispose or Close calls do nothing until init_reader resets the flag.
		If Not m_Disposed Then
			m_Disposed = True

			Try
				If InsuranceTypeSelect5 IsNot Nothing Then InsuranceTypeSelect5.Close()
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

	' This method cleans up unmanaged resources.
	Protected Sub Cleanup()
		If dsDefault IsNot Nothing Then dsDefault.Dispose()
	End Sub

#End Region

	''' <summary>
	''' This method is called when initializing the module.
	''' </summary>
	Private Sub Initialize()

		m_Disposed = False

		scmdbuf = ""

	End Sub

End Class
End Namespace
