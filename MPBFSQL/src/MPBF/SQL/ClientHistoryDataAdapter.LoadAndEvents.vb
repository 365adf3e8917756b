' Loads client history records into the ClientHistory table of ClientHistorySet and raises events
' around updates. Each load method saves the dataset's EnforceConstraints flag, runs a scan
' between BeginLoadData and EndLoadData, then restores the flag. Afterwards, rowClientHistory
' points at the last row in the table. The methods share rowClientHistory, RcdFound21 and
' ClientHistorySet.
Imports System
Imports Deklarit.Data
Imports Deklarit.Validation
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports vellaLix.MPBF.SQL
Imports vellaLix.MPBF

Namespace MPBF.SQL
Partial Public Class ClientHistoryDataAdapter
	Implements System.Data.IDataAdapter
	Implements IClientHistoryDataAdapter

   Public Event ClientHistoryUpdated As ClientHistoryUpdateEventHandler
   Public Event ClientHistoryUpdating As ClientHistoryUpdateEventHandler

   ''' <summary>
   ''' Runs at the end of LoadDataClienthistory even when no record was found.
   ''' </summary>
   Private Sub ScanEndClienthistory()
      ClientHistorySelect5.Close()
   End Sub

   Private Sub AfterConfirmClienthistory()
      ' Hands the current row and Gx_mode to ClientHistoryUpdating handlers.
      OnClientHistoryUpdating(New ClientHistoryEventArgs(rowClientHistory, Gx_mode))
   End Sub

   Private Sub CreateNewRowClienthistory()
      rowClientHistory = ClientHistorySet.ClientHistory.NewClientHistoryRow()
   End Sub

   Private Sub LoadChildClienthistory(ByVal startRow As Integer, ByVal maxRows As Integer)
      CreateNewRowClienthistory()

      ' Kept so the flag can be put back after loading.
      Dim EnforceConstraints As Boolean = ClientHistorySet.EnforceConstraints

      ClientHistorySet.ClientHistory.BeginLoadData()

      ScanStartClienthistory(startRow, maxRows)

      ClientHistorySet.ClientHistory.EndLoadData()

      ClientHistorySet.EnforceConstraints = EnforceConstraints
   End Sub

   Private Sub LoadDataClienthistory(ByVal maxRows As Integer)
      Dim i As Integer = 0

      If RcdFound21 <> 0 Then
         ScanLoadClienthistory()

         ' Stops when the scan runs out or after maxRows rows: five records with maxRows 3 loads
         ' three. A maxRows of 0 loads none, and a negative value never matches i, so every record
         ' is loaded.
         While RcdFound21 <> 0 AndAlso i <> maxRows
            i = i + 1

            LoadRowClienthistory()

            ' Gives the next record its own row instead of reusing the one just stored.
            CreateNewRowClienthistory()

            ScanNextClienthistory()
         End While
      End If

      ' Callers see a find even when the loop ended because the scan was exhausted.
      If i > 0 Then
         RcdFound21 = 1
      End If

      ScanEndClienthistory()

      ' The last row may come from an earlier load. With an empty table, the fresh unattached row
      ' stays current.
      If ClientHistorySet.ClientHistory.Count > 0 Then
         rowClientHistory = ClientHistorySet.ClientHistory(ClientHistorySet.ClientHistory.Count - 1)
      End If
   End Sub

   Private Sub LoadByClientHistoryGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
      Dim EnforceConstraints As Boolean = ClientHistorySet.EnforceConstraints

      ClientHistorySet.ClientHistory.BeginLoadData()

      ScanByClientHistoryGUID(startRow, maxRows)

      ClientHistorySet.ClientHistory.EndLoadData()

      ClientHistorySet.EnforceConstraints = EnforceConstraints

      ' Same rule as in LoadDataClienthistory: the current row becomes the table's last row.
      If ClientHistorySet.ClientHistory.Count > 0 Then
         rowClientHistory = ClientHistorySet.ClientHistory(ClientHistorySet.ClientHistory.Count - 1)
      End If
   End Sub

   Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
      Dim EnforceConstraints As Boolean = ClientHistorySet.EnforceConstraints

      ClientHistorySet.ClientHistory.BeginLoadData()

      ScanByClientGUID(startRow, maxRows)

      ClientHistorySet.ClientHistory.EndLoadData()

      ClientHistorySet.EnforceConstraints = EnforceConstraints

      If ClientHistorySet.ClientHistory.Count > 0 Then
         rowClientHistory = ClientHistorySet.ClientHistory(ClientHistorySet.ClientHistory.Count - 1)
      End If
   End Sub

   Private Sub AddRowClienthistory()
      ClientHistorySet.ClientHistory.AddClientHistoryRow(rowClientHistory)
   End Sub

   Private Sub OnClientHistoryUpdated(ByVal e As ClientHistoryEventArgs)
      RaiseEvent ClientHistoryUpdated(Me, e)
   End Sub

   Private Sub OnClientHistoryUpdating(ByVal e As ClientHistoryEventArgs)
      RaiseEvent ClientHistoryUpdating(Me, e)
   End Sub

   Protected Sub Cleanup()
      dsDefault.Dispose()
   End Sub

End Class
End Namespace
