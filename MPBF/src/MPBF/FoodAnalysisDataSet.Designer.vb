Namespace MPBF
Partial Public Class FoodAnalysisDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FoodDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnFoodGroupID As Global.System.Data.DataColumn
        
        Private columnFoodCategoryID As Global.System.Data.DataColumn
        
        Private columnFoodID As Global.System.Data.DataColumn
        
        Private columnFoodName As Global.System.Data.DataColumn
        
        Private columnMOIS As Global.System.Data.DataColumn
        
        Private columnENERGY As Global.System.Data.DataColumn
        
        Private columnENERGYDF As Global.System.Data.DataColumn
        
        Private columnPROT As Global.System.Data.DataColumn
        
        Private columnFAT As Global.System.Data.DataColumn
        
        Private columnCHO As Global.System.Data.DataColumn
        
        Private columnTOTSUG As Global.System.Data.DataColumn
        
        Private columnSTARCH As Global.System.Data.DataColumn
        
        Private columnDFUN As Global.System.Data.DataColumn
        
        Private columnP As Global.System.Data.DataColumn
        
        Private columnRET As Global.System.Data.DataColumn
        
        Private columnCHOL As Global.System.Data.DataColumn
        
        Private columnK As Global.System.Data.DataColumn
        
        Private columnCA As Global.System.Data.DataColumn
        
        Private columnMG As Global.System.Data.DataColumn
        
        Private columnFE As Global.System.Data.DataColumn
        
        Private columnZN As Global.System.Data.DataColumn
        
        Private columnRETEQ As Global.System.Data.DataColumn
        
        Private columnBCAREQ As Global.System.Data.DataColumn
        
        Private columnB1 As Global.System.Data.DataColumn
        
        Private columnB2 As Global.System.Data.DataColumn
        
        Private columnNIACEQ As Global.System.Data.DataColumn
        
        Private columnB3 As Global.System.Data.DataColumn
        
        Private columnNIACDER As Global.System.Data.DataColumn
        
        Private columnFOLTOT As Global.System.Data.DataColumn
        
        Private columnVITC As Global.System.Data.DataColumn
        
        Private columnETOHM As Global.System.Data.DataColumn
        
        Private columnTOTSATFD As Global.System.Data.DataColumn
        
        Private columnTOTMONOFD As Global.System.Data.DataColumn
        
        Private columnTOTPOLYFD As Global.System.Data.DataColumn
        
        Private columnSODIUM As Global.System.Data.DataColumn
        
        Friend Sub InitVars()
            Me.columnFoodGroupID = MyBase.Columns("FoodGroupID")
            Me.columnFoodCategoryID = MyBase.Columns("FoodCategoryID")
            Me.columnFoodID = MyBase.Columns("FoodID")
            Me.columnFoodName = MyBase.Columns("FoodName")
            Me.columnMOIS = MyBase.Columns("MOIS")
            Me.columnENERGY = MyBase.Columns("ENERGY")
            Me.columnENERGYDF = MyBase.Columns("ENERGYDF")
            Me.columnPROT = MyBase.Columns("PROT")
            Me.columnFAT = MyBase.Columns("FAT")
            Me.columnCHO = MyBase.Columns("CHO")
            Me.columnTOTSUG = MyBase.Columns("TOTSUG")
            Me.columnSTARCH = MyBase.Columns("STARCH")
            Me.columnDFUN = MyBase.Columns("DFUN")
            Me.columnP = MyBase.Columns("P")
            Me.columnRET = MyBase.Columns("RET")
            Me.columnCHOL = MyBase.Columns("CHOL")
            Me.columnK = MyBase.Columns("K")
            Me.columnCA = MyBase.Columns("CA")
            Me.columnMG = MyBase.Columns("MG")
            Me.columnFE = MyBase.Columns("FE")
            Me.columnZN = MyBase.Columns("ZN")
            Me.columnRETEQ = MyBase.Columns("RETEQ")
            Me.columnBCAREQ = MyBase.Columns("BCAREQ")
            Me.columnB1 = MyBase.Columns("B1")
            Me.columnB2 = MyBase.Columns("B2")
            Me.columnNIACEQ = MyBase.Columns("NIACEQ")
            Me.columnB3 = MyBase.Columns("B3")
            Me.columnNIACDER = MyBase.Columns("NIACDER")
            Me.columnFOLTOT = MyBase.Columns("FOLTOT")
            Me.columnVITC = MyBase.Columns("VITC")
            Me.columnETOHM = MyBase.Columns("ETOHM")
            Me.columnTOTSATFD = MyBase.Columns("TOTSATFD")
            Me.columnTOTMONOFD = MyBase.Columns("TOTMONOFD")
            Me.columnTOTPOLYFD = MyBase.Columns("TOTPOLYFD")
            Me.columnSODIUM = MyBase.Columns("SODIUM")
        End Sub
        
    End Class
    
End Class
End Namespace
