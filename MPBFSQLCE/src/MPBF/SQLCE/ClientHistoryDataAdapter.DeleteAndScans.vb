' Deletes ClientHistory rows from the SQL Server Compact database and scans that table through one
' shared command and reader. Each scan start builds a SELECT over m_SelectString21, keeps its
' command in cmClientHistorySelect4 and its reader in ClientHistorySelect4, resets RcdFound21 and
' hands off to ScanLoadClienthistory. ScanNextClienthistory and SkipNextClienthistory advance that
' same reader, so a scan start must run before either of them. Delete and the keyed scans read
' their key values from the current row, rowClientHistory.
Imports System.Data.SqlServerCe
Imports DeKlarit
Imports DeKlarit.Data
Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQLCE
Imports vellaLix.MPBF.Exceptions
Imports MPLicense.MPLicense

Namespace MPBF.SQLCE
	Partial Public Class ClientHistoryDataAdapter
		Inherits Object
		Implements IDataAdapter
		Implements IClientHistoryDataAdapter

#Region " Class Fields "
		'The current row for this DataAdapter

#Region "Gx specific fields"
#End Region

#End Region

		''' <summary>
		''' Clears the modified flag once a level's work is done; Delete calls it after the row is
		''' marked deleted.
		''' </summary>
		Private Sub EndLevelClienthistory()
			Me.IsModified = 0
		End Sub

		Private Sub Delete()

			Gx_mode = System.Data.StatementType.Delete

			' AfterConfirmClienthistory runs with Gx_mode already set to Delete.
			Me.AfterConfirmClienthistory()

			Dim cmdClientHistoryUpdateLevel6 As ReadWriteCommand
			cmdClientHistoryUpdateLevel6 = connDefault.GetNewCommand("DELETE FROM [ClientHistory]  WHERE [ClientHistoryGUID] = ?", False)
			' The parameter is added only when the command has none, so a command that already
			' carries its parameter does not get a second one.
			If cmdClientHistoryUpdateLevel6.IDbCommand.Parameters.Count = 0 Then
				cmdClientHistoryUpdateLevel6.IDbCommand.Parameters.Add(New SqlCeParameter("ClientHistoryGUID", SqlDbType.UniqueIdentifier))
			End If
			' Adding NoRowsAffected to the mask makes a delete that matches no row count as an
			' error for this command.
			cmdClientHistoryUpdateLevel6.ErrorMask = cmdClientHistoryUpdateLevel6.ErrorMask Or ErrorMask.NoRowsAffected

			cmdClientHistoryUpdateLevel6.SetParameterGuid(0, rowClientHistory("ClientHistoryGUID"))

			cmdClientHistoryUpdateLevel6.ExecuteStmt()

			' Logging and the event come before rowClientHistory.Delete(), while the row's current
			' values can still be read.
			Logger.Log("ClientHistory", "D", rowClientHistory)
			Me.OnClientHistoryUpdated(New ClientHistoryEventArgs(rowClientHistory, StatementType.Delete))


			rowClientHistory.Delete()

			' The mode is saved and restored around EndLevelClienthistory.
			sMode21 = Gx_mode

			Gx_mode = System.Data.StatementType.Delete
			Me.EndLevelClienthistory()

			Gx_mode = sMode21

		End Sub

		Private Sub ScanByClientHistoryGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim sSelectLoopStmt As String
			m_WhereString = " WHERE" & _
							" TM1.[ClientHistoryGUID] = ?"

			sSelectLoopStmt = "SELECT " & m_SelectString21 & _
							  "  FROM [ClientHistory] TM1" & _
							  m_WhereString & _
							  "  ORDER BY TM1.[ClientHistoryGUID] "

			cmClientHistorySelect4 = connDefault.GetNewCommand(sSelectLoopStmt, False)
			If cmClientHistorySelect4.IDbCommand.Parameters.Count = 0 Then
				cmClientHistorySelect4.IDbCommand.Parameters.Add(New SqlCeParameter("ClientHistoryGUID", SqlDbType.UniqueIdentifier))
			End If

			' The key comes from the current row, which must hold a ClientHistoryGUID before the
			' scan.
			cmClientHistorySelect4.SetParameterGuid(0, rowClientHistory("ClientHistoryGUID"))
			ClientHistorySelect4 = cmClientHistorySelect4.FetchData()

			' RcdFound21 starts at 0 so that ScanLoadClienthistory decides whether a row was
			' found.
			RcdFound21 = 0

			Me.ScanLoadClienthistory()
		End Sub

		Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim sSelectLoopStmt As String
			m_WhereString = " WHERE" & _
							" TM1.[ClientGUID] = ?"

			sSelectLoopStmt = "SELECT " & m_SelectString21 & _
							  "  FROM [ClientHistory] TM1" & _
							  m_WhereString & _
							  "  ORDER BY TM1.[ClientHistoryGUID] "

			cmClientHistorySelect4 = connDefault.GetNewCommand(sSelectLoopStmt, False)
			If cmClientHistorySelect4.IDbCommand.Parameters.Count = 0 Then
				cmClientHistorySelect4.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
			End If

			cmClientHistorySelect4.SetParameterGuid(0, rowClientHistory("ClientGUID"))
			ClientHistorySelect4 = cmClientHistorySelect4.FetchData()

			RcdFound21 = 0

			Me.ScanLoadClienthistory()
		End Sub

		Private Sub ScanStartClienthistory(ByVal startRow As Integer, ByVal maxRows As Integer)
			Dim sSelectLoopStmt As String
			' An empty where clause reads every row, still ordered by ClientHistoryGUID.
			m_WhereString = ""
			sSelectLoopStmt = "SELECT " & m_SelectString21 & _
							  "  FROM [ClientHistory] TM1" & _
							  m_WhereString & _
							  "  ORDER BY TM1.[ClientHistoryGUID] "

			cmClientHistorySelect4 = connDefault.GetNewCommand(sSelectLoopStmt, False)
			ClientHistorySelect4 = cmClientHistorySelect4.FetchData()

			RcdFound21 = 0

			Me.ScanLoadClienthistory()
		End Sub

		Private Sub ScanNextClienthistory()
			' Advances the shared reader, and HasMoreRows records whether a row is now available.
			cmClientHistorySelect4.HasMoreRows = ClientHistorySelect4.Read()
			RcdFound21 = 0
			Me.ScanLoadClienthistory()
		End Sub

		Private Sub SkipNextClienthistory()
			cmClientHistorySelect4.HasMoreRows = ClientHistorySelect4.Read()

			RcdFound21 = 0

			' Unlike ScanNextClienthistory, nothing is loaded here; RcdFound21 becomes 1 only when
			' the reader returned a row.
			If cmClientHistorySelect4.HasMoreRows Then
				RcdFound21 = 1
			End If
		End Sub

	End Class
End Namespace
