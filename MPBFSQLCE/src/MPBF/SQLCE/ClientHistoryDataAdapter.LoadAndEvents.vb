' Pages ClientHistory records from a SQL CE scan into ClientHistorySet and raises the adapter's
' updating and updated events. Each Load method saves EnforceConstraints and wraps a scan in
' BeginLoadData/EndLoadData. Each hands the paging to LoadDataClienthistory, which skips startRow
' records, copies up to maxRows and closes the reader.
Option Explicit On
Option Strict On

Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports vellaLix.DotNetNuke.Modules.VellaLix
Imports vellaLix.MPBF
Imports System.Data.Common

Imports Deklarit.Data

Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection

Namespace MPBF.SQLCE

Partial Public Class ClientHistoryDataAdapter
Implements System.Data.IDataAdapter, IClientHistoryDataAdapter

	Private Sub ScanEndClienthistory()

		ClientHistorySelect4.Close()
	End Sub

	Private Sub AfterConfirmClienthistory()


		' Gives ClientHistoryUpdating handlers the current row together with Gx_mode.
		Me.OnClientHistoryUpdating(New ClientHistoryEventArgs(rowClientHistory, Gx_mode))

	End Sub


	Private Sub CreateNewRowClienthistory()

		rowClientHistory = ClientHistorySet.ClientHistory.NewClientHistoryRow()
	End Sub

	Private Sub LoadChildClienthistory(ByVal startRow As Integer, ByVal maxRows As Integer)

		' A blank row is made before scanning here; the two LoadBy methods do not do this.
		CreateNewRowClienthistory()

		Dim enfor As Boolean = ClientHistorySet.EnforceConstraints
		ClientHistorySet.ClientHistory.BeginLoadData()
		ScanStartClienthistory(startRow, maxRows)
		LoadDataClienthistory(startRow, maxRows)
		ClientHistorySet.ClientHistory.EndLoadData()
		' Restores the flag saved before loading, so the set's constraint setting is unchanged
		' afterwards.
		ClientHistorySet.EnforceConstraints = enfor

	End Sub


	Private Sub LoadDataClienthistory(ByVal startRow As Integer, ByVal maxRows As Integer)
		' If startRow is 3, three records are skipped, or fewer if the scan runs out first and
		' RcdFound21 becomes 0.
		While (RcdFound21 <> 0 AndAlso startRow > 0)
			SkipNextClienthistory()
			startRow -= 1
		End While
		Dim rowsAdded As Integer = 0
		If RcdFound21 <> 0 Then
			ScanLoadClienthistory()
			' Because the limit is tested with <>, a maxRows of 0 loads nothing, while a negative
			' maxRows loads every remaining record.
			While RcdFound21 <> 0 AndAlso rowsAdded <> maxRows
				rowsAdded += 1
				LoadRowClienthistory()

				' Gives the next record its own row object.
				CreateNewRowClienthistory()

				ScanNextClienthistory()
			End While
		End If
		' The loop ends with RcdFound21 at 0 or at the maxRows limit, so it is set to 1 whenever
		' at least one row was loaded.
		If rowsAdded > 0 Then
			RcdFound21 = 1
		End If
		ScanEndClienthistory()
	End Sub

	Private Sub LoadByClientHistoryGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enfor As Boolean = ClientHistorySet.EnforceConstraints
		ClientHistorySet.ClientHistory.BeginLoadData()
		ScanByClientHistoryGUID(startRow, maxRows)
		LoadDataClienthistory(startRow, maxRows)
		ClientHistorySet.ClientHistory.EndLoadData()
		ClientHistorySet.EnforceConstraints = enfor
	End Sub

	Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim enfor As Boolean = ClientHistorySet.EnforceConstraints
		ClientHistorySet.ClientHistory.BeginLoadData()
		ScanByClientGUID(startRow, maxRows)
		LoadDataClienthistory(startRow, maxRows)
		ClientHistorySet.ClientHistory.EndLoadData()
		ClientHistorySet.EnforceConstraints = enfor
	End Sub

	Private Sub AddRowClienthistory()

		ClientHistorySet.ClientHistory.AddClientHistoryRow(rowClientHistory)
	End Sub


	Private Sub OnClientHistoryUpdated(e As ClientHistoryEventArgs)
		If Not (ClientHistoryUpdatedEvent Is Nothing) Then
			RaiseEvent ClientHistoryUpdated(Me, e)
		End If
	End Sub

	Private Sub OnClientHistoryUpdating(e As ClientHistoryEventArgs)
		If Not (ClientHistoryUpdatingEvent Is Nothing) Then
			RaiseEvent ClientHistoryUpdating(Me, e)
		End If
	End Sub


	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub

End Class

End Namespace
