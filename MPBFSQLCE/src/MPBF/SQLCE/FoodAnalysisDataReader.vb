' Gives forward-only readers over the FoodGroups table, ordered by FoodGroupID, either for every
' row or only rows matching one code. Both Open methods call init_reader first, then get a
' connection from the new store and run their query. A caller either closes the returned reader or
' calls Close or Dispose on this object to release everything.
Option Strict Off
Imports System
Imports System.Data
Imports Deklarit.Data

Namespace MPBF.SQLCE
''' <summary>
''' Reads food group codes and names. Each Open first disposes the previous Open's reader,
''' connection and store, then replaces them.
''' </summary>
Public Class FoodAnalysisDataReader
	Implements IDisposable

	Private scmdbuf As String
	Private m_Disposed As Boolean
	Private dsDefault As Deklarit.Data.DataStore     'DeklaritLibrary DataStore object for Connection String
	Private connDefault As Deklarit.Data.ReadWriteConnection     'DeklaritLibrary Connection object
	Private cmFoodGroupsSelect4 As Deklarit.Data.ReadWriteCommand     'DeklaritLibrary Command object
	Private FoodGroupsSelect4 As System.Data.IDataReader

	Public Function Open() As System.Data.IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection
		cmFoodGroupsSelect4 = connDefault.GetNewCommand("SELECT TM1.[FoodGroupID], TM1.[FoodGroup] FROM [FoodGroups] TM1 ORDER BY TM1.[FoodGroupID] ", False)
		' CloseConnection makes closing the returned reader also close its connection.
		FoodGroupsSelect4 = cmFoodGroupsSelect4.ExecuteReader(CommandBehavior.CloseConnection)
		Return FoodGroupsSelect4
	End Function

	Public Function OpenByFoodGroupID(ByVal foodGroupID As String) As System.Data.IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection
		cmFoodGroupsSelect4 = connDefault.GetNewCommand("SELECT TM1.[FoodGroupID], TM1.[FoodGroup] FROM [FoodGroups] TM1 WHERE TM1.[FoodGroupID] = ? ORDER BY TM1.[FoodGroupID] ", False)
		' The parameter is added only when the command has none, so it is never added twice.
		If cmFoodGroupsSelect4.IDbCommand.Parameters.Count = 0 Then
			' The NChar size of 2 limits the parameter to two characters.
			cmFoodGroupsSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("FoodGroupID", SqlDbType.NChar, 2))
		End If
		cmFoodGroupsSelect4.SetParameter(0, foodGroupID)
		FoodGroupsSelect4 = cmFoodGroupsSelect4.ExecuteReader(CommandBehavior.CloseConnection)
		Return FoodGroupsSelect4
	End Function

	Private Sub init_reader()
		' A non-null store means an earlier Open ran; Dispose does nothing if that earlier work
		' was already released.
		If dsDefault IsNot Nothing Then Dispose()
		'DeklaritLibrary - initialize objects for Connection String 
		Initialize()
		dsDefault = New DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		' Clearing the flag lets the next Dispose release these new objects.
		m_Disposed = False
	End Sub

	Public Sub Dispose() Implements System.IDisposable.Dispose
		If Not m_Disposed Then
			' The flag is set first, so repeated Close or Dispose calls do nothing.
			m_Disposed = True
			Try
				If Me.FoodGroupsSelect4 IsNot Nothing Then Me.FoodGroupsSelect4.Close()
			Finally
				' The nested Finally blocks still close the connection and dispose the store if an
				' earlier close throws.
				Try
					If Me.connDefault IsNot Nothing Then Me.connDefault.Close()
				Finally
					Cleanup()
				End Try
			End Try
		End If
	End Sub

	Public Sub Close()
		Dispose()
	End Sub

	Protected Sub Cleanup()
		' For DeklaritLibrary
		If Me.dsDefault IsNot Nothing Then Me.dsDefault.Dispose()
	End Sub


	Private Sub Initialize()
		m_Disposed = False
		scmdbuf = ""
	End Sub


End Class
End Namespace
