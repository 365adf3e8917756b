Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class ClientHistoryDataSet
	Inherits Global.System.Data.DataSet
	
	Partial Public Class ClientHistoryRow
		Inherits Global.System.Data.DataRow
		
		Public Property HBool83() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool83Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool83 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool83Column) = value
			End Set
		End Property
		
		Public Function IsHBool83Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool83Column)
		End Function
		
		Public Sub SetHBool83Null()
			Me(Me.tableClientHistory.HBool83Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool84() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool84Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool84 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool84Column) = value
			End Set
		End Property
		
		Public Function IsHBool84Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool84Column)
		End Function
		
		Public Sub SetHBool84Null()
			Me(Me.tableClientHistory.HBool84Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool85() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool85Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool85 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool85Column) = value
			End Set
		End Property
		
		Public Function IsHBool85Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool85Column)
		End Function
		
		Public Sub SetHBool85Null()
			Me(Me.tableClientHistory.HBool85Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool86() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool86Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool86 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool86Column) = value
			End Set
		End Property
		
		Public Function IsHBool86Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool86Column)
		End Function
		
		Public Sub SetHBool86Null()
			Me(Me.tableClientHistory.HBool86Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool87() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool87Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool87 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool87Column) = value
			End Set
		End Property
		
		Public Function IsHBool87Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool87Column)
		End Function
		
		Public Sub SetHBool87Null()
			Me(Me.tableClientHistory.HBool87Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool88() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool88Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool88 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool88Column) = value
			End Set
		End Property
		
		Public Function IsHBool88Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool88Column)
		End Function
		
		Public Sub SetHBool88Null()
			Me(Me.tableClientHistory.HBool88Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool89() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool89Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool89 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool89Column) = value
			End Set
		End Property
		
		Public Function IsHBool89Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool89Column)
		End Function
		
		Public Sub SetHBool89Null()
			Me(Me.tableClientHistory.HBool89Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool90() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool90Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool90 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool90Column) = value
			End Set
		End Property
		
		Public Function IsHBool90Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool90Column)
		End Function
		
		Public Sub SetHBool90Null()
			Me(Me.tableClientHistory.HBool90Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool91() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool91Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool91 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool91Column) = value
			End Set
		End Property
		
		Public Function IsHBool91Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool91Column)
		End Function
		
		Public Sub SetHBool91Null()
			Me(Me.tableClientHistory.HBool91Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool92() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool92Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool92 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool92Column) = value
			End Set
		End Property
		
		Public Function IsHBool92Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool92Column)
		End Function
		
		Public Sub SetHBool92Null()
			Me(Me.tableClientHistory.HBool92Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool93() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool93Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool93 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool93Column) = value
			End Set
		End Property
		
		Public Function IsHBool93Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool93Column)
		End Function
		
		Public Sub SetHBool93Null()
			Me(Me.tableClientHistory.HBool93Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool94() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool94Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool94 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool94Column) = value
			End Set
		End Property
		
		Public Function IsHBool94Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool94Column)
		End Function
		
		Public Sub SetHBool94Null()
			Me(Me.tableClientHistory.HBool94Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool95() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool95Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool95 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool95Column) = value
			End Set
		End Property
		
		Public Function IsHBool95Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool95Column)
		End Function
		
		Public Sub SetHBool95Null()
			Me(Me.tableClientHistory.HBool95Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool96() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool96Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool96 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool96Column) = value
			End Set
		End Property
		
		Public Function IsHBool96Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool96Column)
		End Function
		
		Public Sub SetHBool96Null()
			Me(Me.tableClientHistory.HBool96Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool97() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool97Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool97 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool97Column) = value
			End Set
		End Property
		
		Public Function IsHBool97Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool97Column)
		End Function
		
		Public Sub SetHBool97Null()
			Me(Me.tableClientHistory.HBool97Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool98() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool98Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool98 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool98Column) = value
			End Set
		End Property
		
		Public Function IsHBool98Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool98Column)
		End Function
		
		Public Sub SetHBool98Null()
			Me(Me.tableClientHistory.HBool98Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool99() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool99Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool99 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool99Column) = value
			End Set
		End Property
		
		Public Function IsHBool99Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool99Column)
		End Function
		
		Public Sub SetHBool99Null()
			Me(Me.tableClientHistory.HBool99Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool100() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool100Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool100 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool100Column) = value
			End Set
		End Property
		
		Public Function IsHBool100Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool100Column)
		End Function
		
		Public Sub SetHBool100Null()
			Me(Me.tableClientHistory.HBool100Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool101() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool101Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool101 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool101Column) = value
			End Set
		End Property
		
		Public Function IsHBool101Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool101Column)
		End Function
		
		Public Sub SetHBool101Null()
			Me(Me.tableClientHistory.HBool101Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool102() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool102Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool102 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool102Column) = value
			End Set
		End Property
		
		Public Function IsHBool102Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool102Column)
		End Function
		
		Public Sub SetHBool102Null()
			Me(Me.tableClientHistory.HBool102Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool103() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool103Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool103 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool103Column) = value
			End Set
		End Property
		
		Public Function IsHBool103Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool103Column)
		End Function
		
		Public Sub SetHBool103Null()
			Me(Me.tableClientHistory.HBool103Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool104() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool104Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool104 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool104Column) = value
			End Set
		End Property
		
		Public Function IsHBool104Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool104Column)
		End Function
		
		Public Sub SetHBool104Null()
			Me(Me.tableClientHistory.HBool104Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool105() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool105Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool105 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool105Column) = value
			End Set
		End Property
		
		Public Function IsHBool105Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool105Column)
		End Function
		
		Public Sub SetHBool105Null()
			Me(Me.tableClientHistory.HBool105Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool106() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool106Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool106 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool106Column) = value
			End Set
		End Property
		
		Public Function IsHBool106Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool106Column)
		End Function
		
		Public Sub SetHBool106Null()
			Me(Me.tableClientHistory.HBool106Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool107() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool107Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool107 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool107Column) = value
			End Set
		End Property
		
		Public Function IsHBool107Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool107Column)
		End Function
		
		Public Sub SetHBool107Null()
			Me(Me.tableClientHistory.HBool107Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool108() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool108Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool108 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool108Column) = value
			End Set
		End Property
		
		Public Function IsHBool108Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool108Column)
		End Function
		
		Public Sub SetHBool108Null()
			Me(Me.tableClientHistory.HBool108Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool109() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool109Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool109 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool109Column) = value
			End Set
		End Property
		
		Public Function IsHBool109Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool109Column)
		End Function
		
		Public Sub SetHBool109Null()
			Me(Me.tableClientHistory.HBool109Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool110() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool110Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool110 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool110Column) = value
			End Set
		End Property
		
		Public Function IsHBool110Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool110Column)
		End Function
		
		Public Sub SetHBool110Null()
			Me(Me.tableClientHistory.HBool110Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool111() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool111Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool111 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool111Column) = value
			End Set
		End Property
		
		Public Function IsHBool111Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool111Column)
		End Function
		
		Public Sub SetHBool111Null()
			Me(Me.tableClientHistory.HBool111Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool112() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool112Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool112 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool112Column) = value
			End Set
		End Property
		
		Public Function IsHBool112Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool112Column)
		End Function
		
		Public Sub SetHBool112Null()
			Me(Me.tableClientHistory.HBool112Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool113() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool113Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool113 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool113Column) = value
			End Set
		End Property
		
		Public Function IsHBool113Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool113Column)
		End Function
		
		Public Sub SetHBool113Null()
			Me(Me.tableClientHistory.HBool113Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool114() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool114Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool114 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool114Column) = value
			End Set
		End Property
		
		Public Function IsHBool114Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool114Column)
		End Function
		
		Public Sub SetHBool114Null()
			Me(Me.tableClientHistory.HBool114Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HBool115() As Boolean
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HBool115Column),Boolean)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HBool115 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HBool115Column) = value
			End Set
		End Property
		
		Public Function IsHBool115Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HBool115Column)
		End Function
		
		Public Sub SetHBool115Null()
			Me(Me.tableClientHistory.HBool115Column) = Global.System.Convert.DBNull
		End Sub
		
		Public Property HNumeric11() As Decimal
			Get
				Try 
					Return CType(Me(Me.tableClientHistory.HNumeric11Column),Decimal)
				Catch e As Global.System.InvalidCastException
					Throw New Global.System.Data.StrongTypingException("Cannot get value HNumeric11 because it is DBNull.", e)
				End Try
			End Get
			Set
				Me(Me.tableClientHistory.HNumeric11Column) = value
			End Set
		End Property
		
		Public Function IsHNumeric11Null() As Boolean
			Return Me.IsNull(Me.tableClientHistory.HNumeric11Column)
		End Function
		
		Public Sub SetHNumeric11Null()
			Me(Me.tableClientHistory.HNumeric11Column) = Global.System.Convert.DBNull
		End Sub
		
	End Class
	
End Class
End Namespace
