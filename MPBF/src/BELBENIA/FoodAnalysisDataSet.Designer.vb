Option Strict Off
Option Explicit On

Namespace MPBF
Partial Public Class FoodAnalysisDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FoodGroupsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnFoodGroupID As Global.System.Data.DataColumn
        
        Private columnFoodGroup As Global.System.Data.DataColumn
        
        Public Event FoodGroupsRowChanged As FoodGroupsRowChangeEventHandler
        
        Public Event FoodGroupsRowChanging As FoodGroupsRowChangeEventHandler
        
        Public Event FoodGroupsRowDeleted As FoodGroupsRowChangeEventHandler
        
        Public Event FoodGroupsRowDeleting As FoodGroupsRowChangeEventHandler
        
        Public Sub InitClass()
            Me.columnFoodGroupID = New Global.System.Data.DataColumn("FoodGroupID", GetType(String), "", Global.System.Data.MappingType.Element)
            Me.columnFoodGroupID.AllowDBNull = false
            Me.columnFoodGroupID.Caption = "Food Group ID"
            Me.columnFoodGroupID.MaxLength = 2
            Me.columnFoodGroupID.Unique = true
            Me.columnFoodGroupID.DefaultValue = Global.System.Convert.DBNull
            Me.columnFoodGroupID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnFoodGroupID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnFoodGroupID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnFoodGroupID.ExtendedProperties.Add("IsKey", "true")
            Me.columnFoodGroupID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnFoodGroupID.ExtendedProperties.Add("DeklaritType", "char")
            Me.columnFoodGroupID.ExtendedProperties.Add("Description", "Food Group ID")
            Me.columnFoodGroupID.ExtendedProperties.Add("Length", "2")
            Me.columnFoodGroupID.ExtendedProperties.Add("Decimals", "0")
            Me.columnFoodGroupID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnFoodGroupID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnFoodGroupID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnFoodGroupID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnFoodGroupID.ExtendedProperties.Add("Deklarit.InternalName", "FoodGroupID")
            Me.Columns.Add(Me.columnFoodGroupID)
            Me.columnFoodGroup = New Global.System.Data.DataColumn("FoodGroup", GetType(String), "", Global.System.Data.MappingType.Element)
            Me.columnFoodGroup.AllowDBNull = false
            Me.columnFoodGroup.Caption = "Food Group"
            Me.columnFoodGroup.DefaultValue = Global.System.Convert.DBNull
            Me.columnFoodGroup.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnFoodGroup.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnFoodGroup.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnFoodGroup.ExtendedProperties.Add("IsKey", "false")
            Me.columnFoodGroup.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnFoodGroup.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnFoodGroup.ExtendedProperties.Add("Description", "Food Group")
            Me.columnFoodGroup.ExtendedProperties.Add("Length", "350")
            Me.columnFoodGroup.ExtendedProperties.Add("Decimals", "0")
            Me.columnFoodGroup.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnFoodGroup.ExtendedProperties.Add("IsInReader", "true")
            Me.columnFoodGroup.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnFoodGroup.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnFoodGroup.ExtendedProperties.Add("Deklarit.InternalName", "FoodGroup")
            Me.Columns.Add(Me.columnFoodGroup)
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.columnFoodGroupID}
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "FoodAnalysis")
            Me.ExtendedProperties.Add("Description", "FoodAnalysis")
            Me.ExtendedProperties.Add("msprop:AllowInsert", "true")
            Me.ExtendedProperties.Add("msprop:AllowUpdate", "true")
            Me.ExtendedProperties.Add("msprop:AllowDelete", "true")
            Me.ExtendedProperties.Add("Deklarit.EditInDataGrid", "True")
        End Sub
        
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent FoodGroupsRowChanged(Me, New FoodGroupsRowChangeEvent(CType(e.Row,FoodGroupsRow), e.Action))
        End Sub
        
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent FoodGroupsRowChanging(Me, New FoodGroupsRowChangeEvent(CType(e.Row,FoodGroupsRow), e.Action))
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent FoodGroupsRowDeleted(Me, New FoodGroupsRowChangeEvent(CType(e.Row,FoodGroupsRow), e.Action))
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent FoodGroupsRowDeleting(Me, New FoodGroupsRowChangeEvent(CType(e.Row,FoodGroupsRow), e.Action))
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class ServeSizeRow
        Inherits Global.System.Data.DataRow
        
        Private tableServeSize As ServeSizeDataTable
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableServeSize = CType(Me.Table,ServeSizeDataTable)
        End Sub
        
        Public Function GetFoodRow() As FoodRow
            Return CType(Me.GetParentRow("Food_ServeSize"),FoodRow)
        End Function
        
        Public Property FoodGroupID() As String
            Get
                Try 
                    Return CType(Me(Me.tableServeSize.FoodGroupIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value FoodGroupID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableServeSize.FoodGroupIDColumn) = value
            End Set
        End Property
        
        Public Function IsFoodGroupIDNull() As Boolean
            Return Me.IsNull(Me.tableServeSize.FoodGroupIDColumn)
        End Function
        
        Public Sub SetFoodGroupIDNull()
            Me(Me.tableServeSize.FoodGroupIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property FoodCategoryID() As String
            Get
                Try 
                    Return CType(Me(Me.tableServeSize.FoodCategoryIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value FoodCategoryID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableServeSize.FoodCategoryIDColumn) = value
            End Set
        End Property
        
        Public Function IsFoodCategoryIDNull() As Boolean
            Return Me.IsNull(Me.tableServeSize.FoodCategoryIDColumn)
        End Function
        
        Public Sub SetFoodCategoryIDNull()
            Me(Me.tableServeSize.FoodCategoryIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property FoodID() As String
            Get
                Try 
                    Return CType(Me(Me.tableServeSize.FoodIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value FoodID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableServeSize.FoodIDColumn) = value
            End Set
        End Property
        
        Public Function IsFoodIDNull() As Boolean
            Return Me.IsNull(Me.tableServeSize.FoodIDColumn)
        End Function
        
        Public Sub SetFoodIDNull()
            Me(Me.tableServeSize.FoodIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ServeSizeID() As Integer
            Get
                Return CType(Me(Me.tableServeSize.ServeSizeIDColumn),Integer)
            End Get
            Set
                Me(Me.tableServeSize.ServeSizeIDColumn) = value
            End Set
        End Property
        
        Public Function IsServeSizeIDNull() As Boolean
            Return Me.IsNull(Me.tableServeSize.ServeSizeIDColumn)
        End Function
        
        Public Property Measure() As String
            Get
                Try 
                    Return CType(Me(Me.tableServeSize.MeasureColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value Measure because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableServeSize.MeasureColumn) = value
            End Set
        End Property
        
        Public Function IsMeasureNull() As Boolean
            Return Me.IsNull(Me.tableServeSize.MeasureColumn)
        End Function
        
        Public Sub SetMeasureNull()
            Me(Me.tableServeSize.MeasureColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property GramWeight() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableServeSize.GramWeightColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value GramWeight because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableServeSize.GramWeightColumn) = value
            End Set
        End Property
        
        Public Function IsGramWeightNull() As Boolean
            Return Me.IsNull(Me.tableServeSize.GramWeightColumn)
        End Function
        
        Public Sub SetGramWeightNull()
            Me(Me.tableServeSize.GramWeightColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ServeSizeRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ServeSizeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As ServeSizeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As ServeSizeRow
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
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class FoodRow
        Inherits Global.System.Data.DataRow
        
        
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFood = CType(Me.Table,FoodDataTable)
        End Sub
        
        Public Function GetServeSizeRows() As ServeSizeRow()
            Return CType(Me.GetChildRows("Food_ServeSize"),ServeSizeRow())
        End Function
        
        Public Function GetFoodCategoryRow() As FoodCategoryRow
            Return CType(Me.GetParentRow("FoodCategory_Food"),FoodCategoryRow)
        End Function
        
        Public Property FoodGroupID() As String
            Get
                Try 
                    Return CType(Me(Me.tableFood.FoodGroupIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value FoodGroupID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.FoodGroupIDColumn) = value
            End Set
        End Property
        
        Public Function IsFoodGroupIDNull() As Boolean
            Return Me.IsNull(Me.tableFood.FoodGroupIDColumn)
        End Function
        
        Public Sub SetFoodGroupIDNull()
            Me(Me.tableFood.FoodGroupIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property FoodCategoryID() As String
            Get
                Try 
                    Return CType(Me(Me.tableFood.FoodCategoryIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value FoodCategoryID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.FoodCategoryIDColumn) = value
            End Set
        End Property
        
        Public Function IsFoodCategoryIDNull() As Boolean
            Return Me.IsNull(Me.tableFood.FoodCategoryIDColumn)
        End Function
        
        Public Sub SetFoodCategoryIDNull()
            Me(Me.tableFood.FoodCategoryIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property FoodID() As String
            Get
                Return CType(Me(Me.tableFood.FoodIDColumn),String)
            End Get
            Set
                Me(Me.tableFood.FoodIDColumn) = value
            End Set
        End Property
        
        Public Function IsFoodIDNull() As Boolean
            Return Me.IsNull(Me.tableFood.FoodIDColumn)
        End Function
        
        Public Property FoodName() As String
            Get
                Try 
                    Return CType(Me(Me.tableFood.FoodNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value FoodName because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.FoodNameColumn) = value
            End Set
        End Property
        
        Public Function IsFoodNameNull() As Boolean
            Return Me.IsNull(Me.tableFood.FoodNameColumn)
        End Function
        
        Public Sub SetFoodNameNull()
            Me(Me.tableFood.FoodNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property MOIS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.MOISColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value MOIS because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.MOISColumn) = value
            End Set
        End Property
        
        Public Function IsMOISNull() As Boolean
            Return Me.IsNull(Me.tableFood.MOISColumn)
        End Function
        
        Public Sub SetMOISNull()
            Me(Me.tableFood.MOISColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ENERGY() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.ENERGYColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ENERGY because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.ENERGYColumn) = value
            End Set
        End Property
        
        Public Function IsENERGYNull() As Boolean
            Return Me.IsNull(Me.tableFood.ENERGYColumn)
        End Function
        
        Public Sub SetENERGYNull()
            Me(Me.tableFood.ENERGYColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property ENERGYDF() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.ENERGYDFColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value ENERGYDF because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.ENERGYDFColumn) = value
            End Set
        End Property
        
        Public Function IsENERGYDFNull() As Boolean
            Return Me.IsNull(Me.tableFood.ENERGYDFColumn)
        End Function
        
        Public Sub SetENERGYDFNull()
            Me(Me.tableFood.ENERGYDFColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property PROT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.PROTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value PROT because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.PROTColumn) = value
            End Set
        End Property
        
        Public Function IsPROTNull() As Boolean
            Return Me.IsNull(Me.tableFood.PROTColumn)
        End Function
        
        Public Sub SetPROTNull()
            Me(Me.tableFood.PROTColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property FAT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.FATColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value FAT because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.FATColumn) = value
            End Set
        End Property
        
        Public Function IsFATNull() As Boolean
            Return Me.IsNull(Me.tableFood.FATColumn)
        End Function
        
        Public Sub SetFATNull()
            Me(Me.tableFood.FATColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CHO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.CHOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CHO because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.CHOColumn) = value
            End Set
        End Property
        
        Public Function IsCHONull() As Boolean
            Return Me.IsNull(Me.tableFood.CHOColumn)
        End Function
        
        Public Sub SetCHONull()
            Me(Me.tableFood.CHOColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property TOTSUG() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.TOTSUGColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value TOTSUG because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.TOTSUGColumn) = value
            End Set
        End Property
        
        Public Function IsTOTSUGNull() As Boolean
            Return Me.IsNull(Me.tableFood.TOTSUGColumn)
        End Function
        
        Public Sub SetTOTSUGNull()
            Me(Me.tableFood.TOTSUGColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property STARCH() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.STARCHColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value STARCH because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.STARCHColumn) = value
            End Set
        End Property
        
        Public Function IsSTARCHNull() As Boolean
            Return Me.IsNull(Me.tableFood.STARCHColumn)
        End Function
        
        Public Sub SetSTARCHNull()
            Me(Me.tableFood.STARCHColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property DFUN() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.DFUNColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value DFUN because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.DFUNColumn) = value
            End Set
        End Property
        
        Public Function IsDFUNNull() As Boolean
            Return Me.IsNull(Me.tableFood.DFUNColumn)
        End Function
        
        Public Sub SetDFUNNull()
            Me(Me.tableFood.DFUNColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property P() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.PColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value P because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.PColumn) = value
            End Set
        End Property
        
        Public Function IsPNull() As Boolean
            Return Me.IsNull(Me.tableFood.PColumn)
        End Function
        
        Public Sub SetPNull()
            Me(Me.tableFood.PColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property RET() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.RETColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value RET because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.RETColumn) = value
            End Set
        End Property
        
        Public Function IsRETNull() As Boolean
            Return Me.IsNull(Me.tableFood.RETColumn)
        End Function
        
        Public Sub SetRETNull()
            Me(Me.tableFood.RETColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CHOL() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.CHOLColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CHOL because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.CHOLColumn) = value
            End Set
        End Property
        
        Public Function IsCHOLNull() As Boolean
            Return Me.IsNull(Me.tableFood.CHOLColumn)
        End Function
        
        Public Sub SetCHOLNull()
            Me(Me.tableFood.CHOLColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property K() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.KColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value K because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.KColumn) = value
            End Set
        End Property
        
        Public Function IsKNull() As Boolean
            Return Me.IsNull(Me.tableFood.KColumn)
        End Function
        
        Public Sub SetKNull()
            Me(Me.tableFood.KColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.CAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value CA because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.CAColumn) = value
            End Set
        End Property
        
        Public Function IsCANull() As Boolean
            Return Me.IsNull(Me.tableFood.CAColumn)
        End Function
        
        Public Sub SetCANull()
            Me(Me.tableFood.CAColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property MG() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.MGColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value MG because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.MGColumn) = value
            End Set
        End Property
        
        Public Function IsMGNull() As Boolean
            Return Me.IsNull(Me.tableFood.MGColumn)
        End Function
        
        Public Sub SetMGNull()
            Me(Me.tableFood.MGColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property FE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFood.FEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value FE because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFood.FEColumn) = value
            End Set
        End Property
        
        Public Function IsFENull() As Boolean
            Return Me.IsNull(Me.tableFood.FEColumn)
        End Function
        
        Public Sub SetFENull()
            Me(Me.tableFood.FEColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
End Namespace
