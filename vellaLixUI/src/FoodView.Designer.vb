<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FoodView
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MaintenanceGridControl = New DevExpress.XtraGrid.GridControl()
        Me.FoodBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FoodDataSet = New MPBF.FoodDataSet()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colFoodID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFoodCategoryID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ddFoodCategory = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.FoodCategoryBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FoodCategoryDataSet = New MPBF.FoodCategoryDataSet()
        Me.colFoodName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMOIS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colENERGY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colENERGYDF = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPROT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFAT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCHO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTOTSUG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSTARCH = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDFUN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCHOL = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colZN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRETEQ = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRET = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBCAREQ = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colB1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colB2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNIACEQ = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colB3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNIACDER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFOLTOT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colVITC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colETOHM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTOTSATFD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTOTMONOFD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTOTPOLYFD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSODIUM = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FoodBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FoodDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddFoodCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FoodCategoryBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FoodCategoryDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.DataSource = Me.FoodBindingSource
        Me.MaintenanceGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaintenanceGridControl.EmbeddedNavigator.Name = ""
        Me.MaintenanceGridControl.Location = New System.Drawing.Point(0, 0)
        Me.MaintenanceGridControl.MainView = Me.GridView1
        Me.MaintenanceGridControl.Name = "MaintenanceGridControl"
        Me.MaintenanceGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddFoodCategory})
        Me.MaintenanceGridControl.Size = New System.Drawing.Size(408, 341)
        Me.MaintenanceGridControl.TabIndex = 1
        Me.MaintenanceGridControl.UseEmbeddedNavigator = True
        Me.MaintenanceGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'FoodBindingSource
        '
        Me.FoodBindingSource.DataMember = "Food"
        Me.FoodBindingSource.DataSource = Me.FoodDataSet
        '
        'FoodDataSet
        '
        Me.FoodDataSet.DataSetName = "FoodDataSet"
        Me.FoodDataSet.Namespace = "http://www.tempuri.org/Food"
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colFoodID, Me.colFoodCategoryID, Me.colFoodName, Me.colMOIS, Me.colENERGY, Me.colENERGYDF, Me.colPROT, Me.colFAT, Me.colCHO, Me.colTOTSUG, Me.colSTARCH, Me.colDFUN, Me.colCHOL, Me.colK, Me.colCA, Me.colP, Me.colMG, Me.colFE, Me.colZN, Me.colRETEQ, Me.colRET, Me.colBCAREQ, Me.colB1, Me.colB2, Me.colNIACEQ, Me.colB3, Me.colNIACDER, Me.colFOLTOT, Me.colVITC, Me.colETOHM, Me.colTOTSATFD, Me.colTOTMONOFD, Me.colTOTPOLYFD, Me.colSODIUM})
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        '
        'colFoodID
        '
        Me.colFoodID.Caption = "FoodID"
        Me.colFoodID.FieldName = "FoodID"
        Me.colFoodID.Name = "colFoodID"
        '
        'colFoodCategoryID
        '
        Me.colFoodCategoryID.Caption = "Food Category"
        Me.colFoodCategoryID.ColumnEdit = Me.ddFoodCategory
        Me.colFoodCategoryID.FieldName = "FoodCategoryID"
        Me.colFoodCategoryID.Name = "colFoodCategoryID"
        Me.colFoodCategoryID.Visible = True
        Me.colFoodCategoryID.VisibleIndex = 0
        Me.colFoodCategoryID.Width = 93
        '
        'ddFoodCategory
        '
        Me.ddFoodCategory.AutoHeight = False
        Me.ddFoodCategory.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddFoodCategory.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FoodCategoryID", "FoodCategoryID", 99, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FoodGroupID", "FoodGroupID", 70, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FoodCategory", "FoodCategory", 75, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.ddFoodCategory.DataSource = Me.FoodCategoryBindingSource
        Me.ddFoodCategory.DisplayMember = "FoodCategory"
        Me.ddFoodCategory.Name = "ddFoodCategory"
        Me.ddFoodCategory.NullText = ""
        Me.ddFoodCategory.ShowHeader = False
        Me.ddFoodCategory.ValueMember = "FoodCategoryID"
        '
        'FoodCategoryBindingSource
        '
        Me.FoodCategoryBindingSource.DataMember = "FoodCategory"
        Me.FoodCategoryBindingSource.DataSource = Me.FoodCategoryDataSet
        '
        'FoodCategoryDataSet
        '
        Me.FoodCategoryDataSet.DataSetName = "FoodCategoryDataSet"
        Me.FoodCategoryDataSet.Namespace = "http://www.tempuri.org/FoodCategory"
        '
        'colFoodName
        '
        Me.colFoodName.Caption = "Food"
        Me.colFoodName.FieldName = "FoodName"
        Me.colFoodName.Name = "colFoodName"
        Me.colFoodName.Visible = True
        Me.colFoodName.VisibleIndex = 1
        Me.colFoodName.Width = 71
        '
        'colMOIS
        '
        Me.colMOIS.Caption = "MOIS"
        Me.colMOIS.FieldName = "MOIS"
        Me.colMOIS.Name = "colMOIS"
        '
        'colENERGY
        '
        Me.colENERGY.Caption = "ENERGY"
        Me.colENERGY.FieldName = "ENERGY"
        Me.colENERGY.Name = "colENERGY"
        '
        'colENERGYDF
        '
        Me.colENERGYDF.Caption = "ENERGYDF"
        Me.colENERGYDF.FieldName = "ENERGYDF"
        Me.colENERGYDF.Name = "colENERGYDF"
        '
        'colPROT
        '
        Me.colPROT.Caption = "PROT"
        Me.colPROT.FieldName = "PROT"
        Me.colPROT.Name = "colPROT"
        '
        'colFAT
        '
        Me.colFAT.Caption = "FAT"
        Me.colFAT.FieldName = "FAT"
        Me.colFAT.Name = "colFAT"
        '
        'colCHO
        '
        Me.colCHO.Caption = "CHO"
        Me.colCHO.FieldName = "CHO"
        Me.colCHO.Name = "colCHO"
        '
        'colTOTSUG
        '
        Me.colTOTSUG.Caption = "TOTSUG"
        Me.colTOTSUG.FieldName = "TOTSUG"
        Me.colTOTSUG.Name = "colTOTSUG"
        '
        'colSTARCH
        '
        Me.colSTARCH.Caption = "STARCH"
        Me.colSTARCH.FieldName = "STARCH"
        Me.colSTARCH.Name = "colSTARCH"
        '
        'colDFUN
        '
        Me.colDFUN.Caption = "DFUN"
        Me.colDFUN.FieldName = "DFUN"
        Me.colDFUN.Name = "colDFUN"
        '
        'colCHOL
        '
        Me.colCHOL.Caption = "CHOL"
        Me.colCHOL.FieldName = "CHOL"
        Me.colCHOL.Name = "colCHOL"
        '
        'colK
        '
        Me.colK.Caption = "K"
        Me.colK.FieldName = "K"
        Me.colK.Name = "colK"
        '
        'colCA
        '
        Me.colCA.Caption = "CA"
        Me.colCA.FieldName = "CA"
        Me.colCA.Name = "colCA"
        '
        'colP
        '
        Me.colP.Caption = "P"
        Me.colP.FieldName = "P"
        Me.colP.Name = "colP"
        '
        'colMG
        '
        Me.colMG.Caption = "MG"
        Me.colMG.FieldName = "MG"
        Me.colMG.Name = "colMG"
        '
        'colFE
        '
        Me.colFE.Caption = "FE"
        Me.colFE.FieldName = "FE"
        Me.colFE.Name = "colFE"
        '
        'colZN
        '
        Me.colZN.Caption = "ZN"
        Me.colZN.FieldName = "ZN"
        Me.colZN.Name = "colZN"
        '
        'colRETEQ
        '
        Me.colRETEQ.Caption = "RETEQ"
        Me.colRETEQ.FieldName = "RETEQ"
        Me.colRETEQ.Name = "colRETEQ"
        '
        'colRET
        '
        Me.colRET.Caption = "RET"
        Me.colRET.FieldName = "RET"
        Me.colRET.Name = "colRET"
        '
        'colBCAREQ
        '
        Me.colBCAREQ.Caption = "BCAREQ"
        Me.colBCAREQ.FieldName = "BCAREQ"
        Me.colBCAREQ.Name = "colBCAREQ"
        '
        'colB1
        '
        Me.colB1.Caption = "B1"
        Me.colB1.FieldName = "B1"
        Me.colB1.Name = "colB1"
        '
        'colB2
        '
        Me.colB2.Caption = "B2"
        Me.colB2.FieldName = "B2"
        Me.colB2.Name = "colB2"
        '
        'colNIACEQ
        '
        Me.colNIACEQ.Caption = "NIACEQ"
        Me.colNIACEQ.FieldName = "NIACEQ"
        Me.colNIACEQ.Name = "colNIACEQ"
        '
        'colB3
        '
        Me.colB3.Caption = "B3"
        Me.colB3.FieldName = "B3"
        Me.colB3.Name = "colB3"
        '
        'colNIACDER
        '
        Me.colNIACDER.Caption = "NIACDER"
        Me.colNIACDER.FieldName = "NIACDER"
        Me.colNIACDER.Name = "colNIACDER"
        '
        'colFOLTOT
        '
        Me.colFOLTOT.Caption = "FOLTOT"
        Me.colFOLTOT.FieldName = "FOLTOT"
        Me.colFOLTOT.Name = "colFOLTOT"
        '
        'colVITC
        '
        Me.colVITC.Caption = "VITC"
        Me.colVITC.FieldName = "VITC"
        Me.colVITC.Name = "colVITC"
        '
        'colETOHM
        '
        Me.colETOHM.Caption = "ETOHM"
        Me.colETOHM.FieldName = "ETOHM"
        Me.colETOHM.Name = "colETOHM"
        '
        'colTOTSATFD
        '
        Me.colTOTSATFD.Caption = "TOTSATFD"
        Me.colTOTSATFD.FieldName = "TOTSATFD"
        Me.colTOTSATFD.Name = "colTOTSATFD"
        Me.colTOTSATFD.Visible = True
        Me.colTOTSATFD.VisibleIndex = 2
        Me.colTOTSATFD.Width = 71
        '
        'colTOTMONOFD
        '
        Me.colTOTMONOFD.Caption = "TOTMONOFD"
        Me.colTOTMONOFD.FieldName = "TOTMONOFD"
        Me.colTOTMONOFD.Name = "colTOTMONOFD"
        Me.colTOTMONOFD.Visible = True
        Me.colTOTMONOFD.VisibleIndex = 3
        Me.colTOTMONOFD.Width = 71
        '
        'colTOTPOLYFD
        '
        Me.colTOTPOLYFD.Caption = "TOTPOLYFD"
        Me.colTOTPOLYFD.FieldName = "TOTPOLYFD"
        Me.colTOTPOLYFD.Name = "colTOTPOLYFD"
        Me.colTOTPOLYFD.Visible = True
        Me.colTOTPOLYFD.VisibleIndex = 4
        Me.colTOTPOLYFD.Width = 81
        '
        'colSODIUM
        '
        Me.colSODIUM.Caption = "SODIUM"
        Me.colSODIUM.FieldName = "SODIUM"
        Me.colSODIUM.Name = "colSODIUM"
        '
        'FoodView
        '
        Me.Controls.Add(Me.MaintenanceGridControl)
        Me.Name = "FoodView"
        Me.Size = New System.Drawing.Size(408, 341)
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FoodBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FoodDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddFoodCategory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FoodCategoryBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FoodCategoryDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents MaintenanceGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents FoodBindingSource As System.Windows.Forms.BindingSource
    Private WithEvents FoodDataSet As MPBF.FoodDataSet
    Friend WithEvents colFoodID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFoodCategoryID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFoodName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMOIS As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colENERGY As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colENERGYDF As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPROT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFAT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCHO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTOTSUG As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSTARCH As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDFUN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCHOL As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCA As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMG As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colZN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRETEQ As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRET As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBCAREQ As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colB1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colB2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNIACEQ As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colB3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNIACDER As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFOLTOT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colVITC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colETOHM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTOTSATFD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTOTMONOFD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTOTPOLYFD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSODIUM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddFoodCategory As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents FoodCategoryBindingSource As System.Windows.Forms.BindingSource
    Private WithEvents FoodCategoryDataSet As MPBF.FoodCategoryDataSet

End Class
