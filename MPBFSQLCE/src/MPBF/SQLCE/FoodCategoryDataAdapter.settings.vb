' Holds the per-operation working state of the food category adapter and resets it.
' InitializeMembers runs Initialize at the start of each fill, count and update. It clears the
' row-found flag, reader state and modification markers. When no Transaction was assigned, it
' adopts one stored in the thread's named Deklarit transaction slot, so the adapter joins an
' ambient transaction.
Imports Deklarit.Data
Imports System.Data.SqlServerCe
Imports System.Data
Imports System.Resources

Namespace MPBF.SQLCE
	Partial Public Class FoodCategoryDataAdapter
		
		Private dsDefault As Deklarit.Data.DataStore
		''' <summary>
		''' resourceManagerTables reads the "Tables" resources of the executing assembly and
		''' supplies the localized table names used in exception messages.
		''' </summary>
		Private resourceManager, resourceManagerTables As ResourceManager
		' The connDefault is cached. We may render the changes obsolete if an
		' error occurs on transaction.
		Private connDefault As ReadWriteConnection
	
		''' <summary>
		''' Set to 1 when the latest scan or lookup produced a row and 0 otherwise;
		''' FillByFoodCategoryID turns it into its Boolean result.
		''' </summary>
		Private RcdFound38 As Short
	
		Private scmdbuf As String
		Private Gx_mode As StatementType
		Private sMode38 As StatementType
	
		Private cmFoodCategorySelect1 as ReadWriteCommand
		Private FoodCategorySelect1 as System.Data.IDataReader
		Private recordCount As Integer
		
		Private cmFoodCategorySelect2 as ReadWriteCommand
		Private FoodCategorySelect2 as System.Data.IDataReader
		
		Private cmFoodCategorySelect4 as ReadWriteCommand
		Private FoodCategorySelect4 as System.Data.IDataReader
	
		Private _Gxremove As Boolean
		Private m__FoodCategoryOriginal As Object
		Private m__FoodGroupIDOriginal As Object
		Private IsModified As Short
	
		Private m_WhereString As String
		
		Protected Sub Cleanup()
			dsDefault.Dispose()
		End Sub
		
		Private Sub Initialize()
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			resourceManagerTables = New ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
			RcdFound38 = 0
			scmdbuf = ""
			recordCount = 0
			_Gxremove = False
			m__FoodCategoryOriginal = new Object
			m__FoodGroupIDOriginal = new Object
			IsModified = 0
			m_WhereString = ""
			If Transaction Is Nothing Then
				Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
			End If
		End Sub
		
	End Class
End Namespace
