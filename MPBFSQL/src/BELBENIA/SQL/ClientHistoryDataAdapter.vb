' Deletes single ClientHistory rows and reads ClientHistory records from SQL Server: all of them,
' those for one ClientGUID, or the one matching a ClientHistoryGUID. Every read that filters by a
' key, and the delete, take that key from the shared rowClientHistory row, so it must hold the key
' before the call. Each scan builds a paged SELECT, opens a reader into ClientHistorySelect5 and
' passes it to ScanLoadClienthistory and LoadDataClienthistory. ScanNextClienthistory then
' advances that same reader.
#Region "Namespaces"
Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Deklarit.Data
Imports System.Data
Imports System.Data.Common
Imports vellaLix.BELBENIA
Imports Deklarit.EnterpriseLibrary.Security
Imports Deklarit
#End Region

Namespace MPBF.SQL
Partial Public Class ClientHistoryDataAdapter 
	Implements IDataAdapter, IClientHistoryDataAdapter

#Region "Fields"

#End Region 'Fields

#Region "Methods"
	Private Sub Delete()

		' The mode is set to Delete before AfterConfirmClienthistory runs, so that step sees a
		' delete in progress.
		Me.Gx_mode = StatementType.Delete
		Me.AfterConfirmClienthistory()

		Dim cmDelete As ReadWriteCommand
		cmDelete = connDefault.GetCommand("DELETE FROM [ClientHistory]  WHERE [ClientHistoryGUID] = @ClientHistoryGUID", False)
		' The parameter is added only when the command has none, so a command returned with its
		' parameter already attached does not get a second one.
		If (cmDelete.IDbCommand.Parameters.Count = 0) Then
			cmDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientHistoryGUID", System.Data.DbType.Guid))
		End If
		' LostUpdate is added to the existing error flags rather than replacing them.
		cmDelete.ErrorMask = cmDelete.ErrorMask Or ErrorMask.LostUpdate
		cmDelete.SetParameterGuid(0, rowClientHistory("ClientHistoryGUID"))
		cmDelete.ExecuteStmt()
		Logger.Log("ClientHistory", "D", rowClientHistory)
		' Listeners are notified before rowClientHistory.Delete, so they can still read the row's
		' values.
		Me.OnClientHistoryUpdated(New ClientHistoryEventArgs(rowClientHistory, StatementType.Delete))
		rowClientHistory.Delete()

		' Gx_mode is saved and restored around EndLevelClienthistory, so the caller's mode is the
		' same after the call.
		sMode21 = Me.Gx_mode
		Me.Gx_mode = StatementType.Delete
		Me.EndLevelClienthistory()
		Me.Gx_mode = sMode21
	End Sub

	Private Sub EndLevelClienthistory()
		' Clears the pending-change flag once a level has finished.
		IsModified = 0
	End Sub

	Private Sub ScanByClientHistoryGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[ClientHistoryGUID] = @ClientHistoryGUID"

		' There are three query shapes. A non-negative maxRows with startRow 0 uses TOP. A later
		' page numbers the rows with ROW_NUMBER and keeps a range: startRow 20 and maxRows 10
		' gives rows 21 to 30. A negative maxRows returns every match.
		If (maxRows >= 0) Then
			If (startRow = 0) Then
				scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString21 + "  FROM [ClientHistory] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientHistoryGUID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString21 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientHistoryGUID] ) AS DK_PAGENUM   FROM [ClientHistory] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
			End If
		Else
			scmdbuf = "SELECT " + m_SelectString21 + " FROM [ClientHistory] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientHistoryGUID] "
		End If
		cmClientHistorySelect5 = connDefault.GetCommand(scmdbuf, False)
		If (cmClientHistorySelect5.IDbCommand.Parameters.Count = 0) Then
			cmClientHistorySelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientHistoryGUID", System.Data.DbType.Guid))
		End If
		' Binds the key from rowClientHistory, so that field must be filled in before scanning.
		cmClientHistorySelect5.SetParameterGuid(0, rowClientHistory("ClientHistoryGUID"))
		ClientHistorySelect5 = cmClientHistorySelect5.FetchData
		' RcdFound21 is reset before ScanLoadClienthistory so it reflects only the row just read.
		RcdFound21 = 0
		ScanLoadClienthistory()
		LoadDataClienthistory(maxRows)
	End Sub

	Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		m_WhereString = " WHERE TM1.[ClientGUID] = @ClientGUID"

		If (maxRows >= 0) Then
			If (startRow = 0) Then
				scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString21 + "  FROM [ClientHistory] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientHistoryGUID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString21 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientHistoryGUID] ) AS DK_PAGENUM   FROM [ClientHistory] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
			End If
		Else
			scmdbuf = "SELECT " + m_SelectString21 + " FROM [ClientHistory] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientHistoryGUID] "
		End If
		cmClientHistorySelect5 = connDefault.GetCommand(scmdbuf, False)
		If (cmClientHistorySelect5.IDbCommand.Parameters.Count = 0) Then
			cmClientHistorySelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
		End If
		' The filter value is the ClientGUID of the current row, so this returns every history
		' record for that client.
		cmClientHistorySelect5.SetParameterGuid(0, rowClientHistory("ClientGUID"))
		ClientHistorySelect5 = cmClientHistorySelect5.FetchData
		RcdFound21 = 0
		ScanLoadClienthistory()
		LoadDataClienthistory(maxRows)
	End Sub

	Private Sub ScanStartClienthistory(ByVal startRow As Integer, ByVal maxRows As Integer)
		' With no WHERE clause, no parameter is bound and the whole table is paged.
		m_WhereString = ""

		If (maxRows >= 0) Then
			If (startRow = 0) Then
				scmdbuf = "SELECT TOP " + maxRows.ToString + "  " + m_SelectString21 + "  FROM [ClientHistory] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientHistoryGUID]"
			Else
				scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString21 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientHistoryGUID] ) AS DK_PAGENUM   FROM [ClientHistory] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
			End If
		Else
			scmdbuf = "SELECT " + m_SelectString21 + " FROM [ClientHistory] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ClientHistoryGUID] "
		End If
		cmClientHistorySelect5 = connDefault.GetCommand(scmdbuf, False)
		ClientHistorySelect5 = cmClientHistorySelect5.FetchData
		RcdFound21 = 0
		ScanLoadClienthistory()
		LoadDataClienthistory(maxRows)
	End Sub

	Private Sub ScanNextClienthistory()

		' Advances the reader opened by the last scan and records in HasMoreRows whether a row was
		' read.
		cmClientHistorySelect5.HasMoreRows = ClientHistorySelect5.Read
		RcdFound21 = 0
		ScanLoadClienthistory()
	End Sub

#End Region 'Methods

End Class
End Namespace
