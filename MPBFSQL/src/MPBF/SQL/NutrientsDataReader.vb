' Opens forward-only readers over the Nutrients table, returning either every row or the rows for
' one NutrientID, ordered by NutrientID. Each open call first runs init_reader, which disposes any
' earlier store and builds a fresh DataStore; it then gets a connection and a command. Readers run
' with CommandBehavior.CloseConnection, and Dispose or Close releases the reader, then the
' connection, then the store.
Option Explicit On
Option Strict On

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports Deklarit.Data


Imports vellaLix.MPBF.SQL.DeklaritTransaction

Namespace MPBF.SQL

	Public Class NutrientsDataReader
		Implements System.IDisposable

		Private scmdbuf As String
		Private m_Disposed As Boolean
		Private dsDefault As DataStore
		Private connDefault As ReadWriteConnection
		Private cmNutrientsSelect5 As ReadWriteCommand
		Private NutrientsSelect5 As IDataReader

		Public Sub New()
		End Sub

		Private Sub init_reader()
			' Reopening disposes the previous reader, connection and store before they are
			' replaced. Initialize then clears the disposed flag so a later Dispose still runs.
			If dsDefault IsNot Nothing Then Dispose()
			Initialize()
			dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			m_Disposed = False
		End Sub

		Public Overloads Function Open() As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()
			cmNutrientsSelect5 = connDefault.GetCommand("SELECT TM1.[NutrientID], TM1.[NutrientDescription], TM1.[NutrientDescriptionLong], TM1.[NutrientScale], TM1.[NutrientDecimalPlaces] " + "FROM [Nutrients] TM1 WITH (NOLOCK) ORDER BY TM1.[NutrientID] ", False)
			NutrientsSelect5 = cmNutrientsSelect5.ExecuteReader(CommandBehavior.CloseConnection)
			Return NutrientsSelect5
		End Function

		Public Overloads Function OpenByNutrientID(ByVal nutrientID As Integer) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()
			cmNutrientsSelect5 = connDefault.GetCommand("SELECT TM1.[NutrientID], TM1.[NutrientDescription], TM1.[NutrientDescriptionLong], TM1.[NutrientScale], TM1.[NutrientDecimalPlaces] " + "FROM [Nutrients] TM1 WITH (NOLOCK) WHERE TM1.[NutrientID] = @NutrientID ORDER BY TM1.[NutrientID] ", False)
			' Adds @NutrientID only when the command has no parameters, so index 0 below never
			' gets a second copy.
			If cmNutrientsSelect5.IDbCommand.Parameters.Count = 0 Then
				cmNutrientsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NutrientID", DbType.Int32))
			End If
			cmNutrientsSelect5.SetParameter(0, CType(nutrientID, Int32))
			NutrientsSelect5 = cmNutrientsSelect5.ExecuteReader(CommandBehavior.CloseConnection)
			Return NutrientsSelect5
		End Function

		Public Sub Dispose() Implements IDisposable.Dispose
			' The flag is set first, so repeated calls do nothing. The nested Finally blocks still
			' close the connection and dispose the store if an earlier close throws.
			If Not m_Disposed Then
				m_Disposed = True
				Try
					If NutrientsSelect5 IsNot Nothing Then NutrientsSelect5.Close()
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

		Protected Sub Cleanup()
			If dsDefault IsNot Nothing Then dsDefault.Dispose()
		End Sub

		Private Sub Initialize()
			m_Disposed = False
			scmdbuf = ""
		End Sub


	End Class


End Namespace
