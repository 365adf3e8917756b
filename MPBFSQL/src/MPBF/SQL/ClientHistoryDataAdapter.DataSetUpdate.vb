' Writes the changed rows of a ClientHistoryDataSet to the database inside one transaction. Update
' walks the ClientHistory table, puts each changed row in the shared rowClientHistory field and
' picks insert, delete or update for it. On success it commits and accepts the DataSet's changes,
' and on any exception it rolls back and rethrows; Cleanup runs in either case.
Namespace MPBF.SQL
Partial Public Class ClientHistoryDataAdapter
	Implements IDataAdapter, IClientHistoryDataAdapter


	#Region "Class member declarations"

	#End Region




	#Region "IDataAdapter implementation"
	Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IClientHistoryDataAdapter.Update
		InitializeMembers()
		' Any DataSet that is not a ClientHistoryDataSet gives Nothing here and, like Nothing,
		' reaches the ArgumentException below.
		ClientHistorySet = TryCast(dataSet, ClientHistoryDataSet)
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		If Not (ClientHistorySet Is Nothing) Then
			Try
				connDefault.BeginTransaction()
				Dim ClientHistoryEnum As IEnumerator = ClientHistorySet.ClientHistory.GetEnumerator()
				Try
					Do While ClientHistoryEnum.MoveNext()
						Dim rowItem As ClientHistoryDataSet.ClientHistoryRow = CType(ClientHistoryEnum.Current, ClientHistoryDataSet.ClientHistoryRow)

						rowClientHistory = rowItem
						If Deklarit.Data.Helpers.IsRowChanged(rowClientHistory) Then
							ReadRowClienthistory()

							If rowClientHistory.RowState = DataRowState.Added Then
								InsertClienthistory()
							ElseIf _Gxremove Then
								Delete()
							Else
								UpdateClienthistory()
							End If
						End If
					Loop
				Finally
					If TypeOf ClientHistoryEnum Is IDisposable Then
						TryCast(ClientHistoryEnum, IDisposable).Dispose()
					End If
				End Try
				connDefault.Commit()
				' AcceptChanges runs only after Commit, so a rolled-back batch leaves each row's
				' Added, Modified or Deleted state in place.
				dataSet.AcceptChanges()
			Catch e As Exception
				connDefault.Rollback()
				Throw e
			Finally
				Cleanup()
			End Try
		Else
			Cleanup()
			Throw New ArgumentException(resourceManager.GetString("nulldset"))
		End If
		' Returns 0 whatever number of rows was written.
		Return 0
	End Function
	#End Region

	Private Sub LoadRowClienthistory()
		AddRowClienthistory()
	End Sub


End Class
End Namespace
