Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class FoodAnalysisDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FoodRow
        Inherits Global.System.Data.DataRow
        
        Private tableFood As FoodDataTable
        
        Public Property ZN() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.ZNColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ZN because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.ZNColumn) = value
            End Set
        End Property
        
        Public Function IsZNNull() As Boolean
            Return Me.IsNull(Me.tableFood.ZNColumn)
        End Function
        
        Public Sub SetZNNull()
            Me(Me.tableFood.ZNColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property RETEQ() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.RETEQColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value RETEQ because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.RETEQColumn) = value
            End Set
        End Property
        
        Public Function IsRETEQNull() As Boolean
            Return Me.IsNull(Me.tableFood.RETEQColumn)
        End Function
        
        Public Sub SetRETEQNull()
            Me(Me.tableFood.RETEQColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property BCAREQ() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.BCAREQColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value BCAREQ because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.BCAREQColumn) = value
            End Set
        End Property
        
        Public Function IsBCAREQNull() As Boolean
            Return Me.IsNull(Me.tableFood.BCAREQColumn)
        End Function
        
        Public Sub SetBCAREQNull()
            Me(Me.tableFood.BCAREQColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property B1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.B1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value B1 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.B1Column) = value
            End Set
        End Property
        
        Public Function IsB1Null() As Boolean
            Return Me.IsNull(Me.tableFood.B1Column)
        End Function
        
        Public Sub SetB1Null()
            Me(Me.tableFood.B1Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property B2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.B2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value B2 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.B2Column) = value
            End Set
        End Property
        
        Public Function IsB2Null() As Boolean
            Return Me.IsNull(Me.tableFood.B2Column)
        End Function
        
        Public Sub SetB2Null()
            Me(Me.tableFood.B2Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property NIACEQ() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.NIACEQColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value NIACEQ because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.NIACEQColumn) = value
            End Set
        End Property
        
        Public Function IsNIACEQNull() As Boolean
            Return Me.IsNull(Me.tableFood.NIACEQColumn)
        End Function
        
        Public Sub SetNIACEQNull()
            Me(Me.tableFood.NIACEQColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property B3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.B3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value B3 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.B3Column) = value
            End Set
        End Property
        
        Public Function IsB3Null() As Boolean
            Return Me.IsNull(Me.tableFood.B3Column)
        End Function
        
        Public Sub SetB3Null()
            Me(Me.tableFood.B3Column) = Global.System.Convert.DBNull
        End Sub
        
        Public Property NIACDER() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.NIACDERColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value NIACDER because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.NIACDERColumn) = value
            End Set
        End Property
        
        Public Function IsNIACDERNull() As Boolean
            Return Me.IsNull(Me.tableFood.NIACDERColumn)
        End Function
        
        Public Sub SetNIACDERNull()
            Me(Me.tableFood.NIACDERColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property FOLTOT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.FOLTOTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value FOLTOT because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.FOLTOTColumn) = value
            End Set
        End Property
        
        Public Function IsFOLTOTNull() As Boolean
            Return Me.IsNull(Me.tableFood.FOLTOTColumn)
        End Function
        
        Public Sub SetFOLTOTNull()
            Me(Me.tableFood.FOLTOTColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property VITC() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.VITCColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value VITC because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.VITCColumn) = value
            End Set
        End Property
        
        Public Function IsVITCNull() As Boolean
            Return Me.IsNull(Me.tableFood.VITCColumn)
        End Function
        
        Public Sub SetVITCNull()
            Me(Me.tableFood.VITCColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ETOHM() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.ETOHMColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ETOHM because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.ETOHMColumn) = value
            End Set
        End Property
        
        Public Function IsETOHMNull() As Boolean
            Return Me.IsNull(Me.tableFood.ETOHMColumn)
        End Function
        
        Public Sub SetETOHMNull()
            Me(Me.tableFood.ETOHMColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property TOTSATFD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.TOTSATFDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value TOTSATFD because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.TOTSATFDColumn) = value
            End Set
        End Property
        
        Public Function IsTOTSATFDNull() As Boolean
            Return Me.IsNull(Me.tableFood.TOTSATFDColumn)
        End Function
        
        Public Sub SetTOTSATFDNull()
            Me(Me.tableFood.TOTSATFDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property TOTMONOFD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.TOTMONOFDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value TOTMONOFD because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.TOTMONOFDColumn) = value
            End Set
        End Property
        
        Public Function IsTOTMONOFDNull() As Boolean
            Return Me.IsNull(Me.tableFood.TOTMONOFDColumn)
        End Function
        
        Public Sub SetTOTMONOFDNull()
            Me(Me.tableFood.TOTMONOFDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property TOTPOLYFD() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.TOTPOLYFDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value TOTPOLYFD because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.TOTPOLYFDColumn) = value
            End Set
        End Property
        
        Public Function IsTOTPOLYFDNull() As Boolean
            Return Me.IsNull(Me.tableFood.TOTPOLYFDColumn)
        End Function
        
        Public Sub SetTOTPOLYFDNull()
            Me(Me.tableFood.TOTPOLYFDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property SODIUM() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.SODIUMColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value SODIUM because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.SODIUMColumn) = value
            End Set
        End Property
        
        Public Function IsSODIUMNull() As Boolean
            Return Me.IsNull(Me.tableFood.SODIUMColumn)
        End Function
        
        Public Sub SetSODIUMNull()
            Me(Me.tableFood.SODIUMColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class FoodRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As FoodRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As FoodRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As FoodRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Class FoodCategoryRow
        Inherits Global.System.Data.DataRow
        
        Private tableFoodCategory As FoodCategoryDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFoodCategory = CType(Me.Table,FoodCategoryDataTable)
        End Sub
        
        Public Function GetFoodRows() As FoodRow()
            Return CType(MyBase.GetChildRows("FoodCategory_Food"),FoodRow())
        End Function
        
        Public Function GetFoodGroupsRow() As FoodGroupsRow
            Return CType(Me.GetParentRow("FoodGroups_FoodCategory"),FoodGroupsRow)
        End Function
        
        Public Property FoodGroupID() As String
            Get
                Try 
                    Return CType(Me(Me.tableFoodCategory.FoodGroupIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value FoodGroupID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFoodCategory.FoodGroupIDColumn) = value
            End Set
        End Property
        
        Public Function IsFoodGroupIDNull() As Boolean
            Return Me.IsNull(Me.tableFoodCategory.FoodGroupIDColumn)
        End Function
        
        Public Sub SetFoodGroupIDNull()
            Me(Me.tableFoodCategory.FoodGroupIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property FoodCategoryID() As String
            Get
                Return CType(Me(Me.tableFoodCategory.FoodCategoryIDColumn),String)
            End Get
            Set
                Me(Me.tableFoodCategory.FoodCategoryIDColumn) = value
            End Set
        End Property
        
        Public Function IsFoodCategoryIDNull() As Boolean
            Return Me.IsNull(Me.tableFoodCategory.FoodCategoryIDColumn)
        End Function
        
        Public Property FoodCategory() As String
            Get
                Try 
                    Return CType(Me(Me.tableFoodCategory.FoodCategoryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value FoodCategory because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFoodCategory.FoodCategoryColumn) = value
            End Set
        End Property
        
        Public Function IsFoodCategoryNull() As Boolean
            Return Me.IsNull(Me.tableFoodCategory.FoodCategoryColumn)
        End Function
        
        Public Sub SetFoodCategoryNull()
            Me(Me.tableFoodCategory.FoodCategoryColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class FoodCategoryRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As FoodCategoryRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As FoodCategoryRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As FoodCategoryRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Class FoodGroupsRow
        Inherits Global.System.Data.DataRow
        
        Private tableFoodGroups As FoodGroupsDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFoodGroups = CType(Me.Table,FoodGroupsDataTable)
        End Sub
        
        Public Function GetFoodCategoryRows() As FoodCategoryRow()
            Return CType(MyBase.GetChildRows("FoodGroups_FoodCategory"),FoodCategoryRow())
        End Function
        
        Public Property FoodGroupID() As String
            Get
                Return CType(Me(Me.tableFoodGroups.FoodGroupIDColumn),String)
            End Get
            Set
                Me(Me.tableFoodGroups.FoodGroupIDColumn) = value
            End Set
        End Property
        
        Public Function IsFoodGroupIDNull() As Boolean
            Return Me.IsNull(Me.tableFoodGroups.FoodGroupIDColumn)
        End Function
        
        Public Property FoodGroup() As String
            Get
                Try 
                    Return CType(Me(Me.tableFoodGroups.FoodGroupColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value FoodGroup because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFoodGroups.FoodGroupColumn) = value
            End Set
        End Property
        
        Public Function IsFoodGroupNull() As Boolean
            Return Me.IsNull(Me.tableFoodGroups.FoodGroupColumn)
        End Function
        
        Public Sub SetFoodGroupNull()
            Me(Me.tableFoodGroups.FoodGroupColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class FoodGroupsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As FoodGroupsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As FoodGroupsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As FoodGroupsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Delegate Sub FoodRowChangeEventHandler(ByVal sender As Object, ByVal e As FoodRowChangeEvent)
    
    Public Delegate Sub ServeSizeRowChangeEventHandler(ByVal sender As Object, ByVal e As ServeSizeRowChangeEvent)
    
    Public Delegate Sub FoodCategoryRowChangeEventHandler(ByVal sender As Object, ByVal e As FoodCategoryRowChangeEvent)
    
    Public Delegate Sub FoodGroupsRowChangeEventHandler(ByVal sender As Object, ByVal e As FoodGroupsRowChangeEvent)
End Class
End Namespace
