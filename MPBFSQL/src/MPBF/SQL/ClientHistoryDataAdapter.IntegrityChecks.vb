' Validates the pending client history row in rowClientHistory. One check rejects empty client
' history and client GUIDs; the other looks up the referenced client with a NOLOCK read and throws
' a foreign-key exception in both outcomes.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Text
Imports System.Xml.Serialization
Imports System.Resources
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Security
Imports System.Globalization
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection

Imports DbCommand = System.Data.IDbCommand

Namespace MPBF.SQL
Partial Public Class ClientHistoryDataAdapter
	Implements IDataAdapter
	Implements IClientHistoryDataAdapter

#Region "Private CheckIntegrityErrors"
	Private Sub CheckExtendedTableClienthistory()
		' Guid.Empty is treated as a missing key, and the notnullempty message names the column.
		If Guid.Empty.Equals(rowClientHistory.ClientHistoryGUID) Then _
				 Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client History GUID"))
		If Guid.Empty.Equals(rowClientHistory.ClientGUID) Then _
				 Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
	End Sub

	Private Sub CheckIntegrityErrorsClienthistory()
		Dim cmd As ReadWriteCommand
		Dim reader As IDataReader
		cmd = connDefault.GetCommand("SELECT [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
		' The parameter is added only when the command has none, so a command that already has one
		' gets no duplicate; index 0 below assumes this single parameter.
		If cmd.IDbCommand.Parameters.Count = 0 Then cmd.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
		cmd.SetParameterGuid(0, rowClientHistory("ClientGUID"))
		reader = cmd.FetchData
		' No row means the client GUID is absent from Client, so the client-specific exception
		' follows.
		If Not cmd.HasMoreRows Then
			reader.Close()
			' Client does not exist
			Throw New ClientForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
		Else
			' When the client exists, a general referential-integrity exception is thrown instead.
			reader.Close()
			Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
		End If
	End Sub
#End Region
End Class
End Namespace
