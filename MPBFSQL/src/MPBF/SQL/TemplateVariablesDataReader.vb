' Opens forward-only readers over the TemplateVariables table, either for all rows or for one row
' by ID, with both ordered by TemplateVariableID. Each Open call first resets the object through
' init_reader, which disposes any earlier data store and builds a new one. It then takes a
' connection and runs the query with CloseConnection. The caller owns the returned reader, and
' Dispose or Close shuts the reader, the connection and the data store in that order.
Imports System
Imports System.Configuration
Imports Deklarit.Data

Namespace MPBF.SQL
#Region "<TemplateVariablesDataReader Type>"

    ''' <summary>
    ''' <para>
    ''' Implements a forward and read only datareader.
	''' </para>
	''' <para>(Name of the inheritance views: [TemplateVariables].)</para>
    ''' </summary>
    Public Class TemplateVariablesDataReader
        Implements IDisposable

#Region "<DataStore>"

        Private scmdbuf As String
        Private m_Disposed As Boolean
        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection
        Private cmTemplateVariablesSelect5 As ReadWriteCommand
		Private TemplateVariablesSelect5 As System.Data.IDataReader

        Public Sub New()
            MyBase.New()
        End Sub

		Private Sub init_reader()

			' A data store exists only after an earlier Open, so the first call skips this. If the
			' caller already closed the object, Dispose returns at once because of the flag.
			If dsDefault IsNot Nothing Then Dispose()
			Initialize()
			dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString,
DeklaritTransaction.TransactionSlotName)
			' Initialize
			m_disposed = False


		End Sub
#End Region

#Region "<Open>"

		Public Function Open() As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()
			cmTemplateVariablesSelect5 = connDefault.GetCommand("SELECT " & _
										"TM1.[TemplateVariableID], " & _
										"TM1.[TemplateVariable], " & _
										"TM1.[DatabaseField] " & _
									"FROM [TemplateVariables] TM1 WITH (NOLOCK) " & _
									"ORDER BY " & _
										"TM1.[TemplateVariableID] ", False)

			' CloseConnection ties the connection to the returned reader, so closing that reader
			' alone also frees the connection.
			TemplateVariablesSelect5 = cmTemplateVariablesSelect5.ExecuteReader(CommandBehavior.CloseConnection)


			Return TemplateVariablesSelect5
		End Function

#End Region

#Region "<Where>"
		Public Function OpenByTemplateVariableID(ByVal templateVariableID As System.Int32) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()
			cmTemplateVariablesSelect5 = connDefault.GetCommand("SELECT " & _
										"TM1.[TemplateVariableID], " & _
										"TM1.[TemplateVariable], " & _
										"TM1.[DatabaseField] " & _
									"FROM [TemplateVariables] TM1 WITH (NOLOCK) " & _
									"WHERE TM1.[TemplateVariableID] = @TemplateVariableID " & _
									"ORDER BY " & _
									"TM1.[TemplateVariableID] ", False)

			' The parameter is added only when the command has none, and SetParameter then fills
			' slot 0, so @TemplateVariableID must remain the first parameter.
			If cmTemplateVariablesSelect5.IDbCommand.Parameters.Count = 0 Then
				cmTemplateVariablesSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateVariableID", DbType.Int32))
			End If
			cmTemplateVariablesSelect5.SetParameter(0, templateVariableID)
			TemplateVariablesSelect5 = cmTemplateVariablesSelect5.ExecuteReader(CommandBehavior.CloseConnection)

			Return TemplateVariablesSelect5
		End Function
#End Region

#Region "<IDisposable>"
		Public Sub Dispose() Implements System.IDisposable.Dispose
			' Free resources
			' Make sure of only calling once the dispose logic
			If m_disposed = True Then Return

			' The flag is set before any closing, so a repeated call returns at once even if a
			' close below throws.
			m_disposed = True
			' The nested Try/Finally blocks make the connection close and Cleanup still run when
			' closing the reader throws.
			Try
				If TemplateVariablesSelect5 IsNot Nothing Then TemplateVariablesSelect5.Close()
			Finally
				Try
					If connDefault IsNot Nothing Then connDefault.Close()
				Finally
					Cleanup()
				End Try
			End Try

		End Sub

		Public Sub Close()
			Dispose()
		End Sub

		Protected Sub Cleanup()
			' Free resources
			If dsDefault IsNot Nothing Then dsDefault.Dispose()
		End Sub
#End Region

#Region "<Methods>"
		''' <summary>
		''' Clearing the flag lets Dispose run its closing logic again for the next Open.
		''' </summary>
		Private Sub Initialize()
			m_Disposed = False
			scmdbuf = ""
		End Sub

#End Region

    End Class

#End Region

End Namespace
