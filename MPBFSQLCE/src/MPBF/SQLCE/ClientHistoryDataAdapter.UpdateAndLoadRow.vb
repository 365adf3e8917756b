' Writes the changed rows of a client history data set back to the database inside one
' transaction, choosing an insert, delete or update for each row, and accepts the changes only
' after the commit.
#If Not GXHYBRID = 1 Then
Imports System.Resources

Imports Deklarit.Data

Namespace MPBF.SQLCE
	Partial Public Class ClientHistoryDataAdapter
		Implements System.Data.IDataAdapter, IClientHistoryDataAdapter






#Region " IDataAdapter Implementation "

		''' <summary>
		''' Returns 0 rather than a row count; a Nothing or non-ClientHistoryDataSet argument raises
		''' ArgumentException after cleanup.
		''' </summary>
		Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Int32 Implements System.Data.IDataAdapter.Update, IClientHistoryDataAdapter.Update
			InitializeMembers()
			' A null data set stays Nothing through this cast and any other data set type becomes
			' Nothing; both are rejected below.
			Me.ClientHistorySet = TryCast(dataSet, ClientHistoryDataSet)
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			If Not (Me.ClientHistorySet Is Nothing) Then
				Try

					' All row writes share this transaction, so a failure on any row also undoes
					' the rows before it.
					Me.connDefault.BeginTransaction()

					For Each rowClientHistory As ClientHistoryDataSet.ClientHistoryRow In Me.ClientHistorySet.ClientHistory

						Me.rowClientHistory = rowClientHistory

						If (Helpers.IsRowChanged(rowClientHistory)) Then

							Me.ReadRowClienthistory()

							If (rowClientHistory.RowState = DataRowState.Added) Then
								Me.InsertClienthistory()
							ElseIf (Me._Gxremove) Then
								Me.Delete()
							Else
								Me.UpdateClienthistory()
							End If
						End If
					Next
					Me.connDefault.Commit()
					' This runs only after the commit, so after a rollback the rows keep their
					' pending states.
					dataSet.AcceptChanges()
				Catch ex As System.Exception
					Me.connDefault.Rollback()
					Throw ex
				Finally
					Me.Cleanup()
				End Try
			Else
				Cleanup()
				Throw New ArgumentException(Me.resourceManager.GetString("nulldset"))
			End If
			Update = 0
		End Function
#End Region

		Private Sub LoadRowClienthistory()
			Me.AddRowClienthistory()
		End Sub

	End Class
End Namespace
#End If
