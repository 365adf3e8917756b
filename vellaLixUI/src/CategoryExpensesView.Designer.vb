Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CategoryExpensesView
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MaintenanceGridControl = New DevExpress.XtraGrid.GridControl()
        Me.CategoryExpensesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CategoryExpensesCollection = New DevExpress.Xpo.XPCollection(Me.components)
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colCategoryExpenseGUID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCategoryExpense = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIsCapital = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repoCategoryTextTE = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CategoryExpensesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CategoryExpensesCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoCategoryTextTE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MaintenanceGridControl
        '
        Me.MaintenanceGridControl.DataSource = Me.CategoryExpensesBindingSource
        Me.MaintenanceGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MaintenanceGridControl.Location = New System.Drawing.Point(0, 0)
        Me.MaintenanceGridControl.MainView = Me.GridView1
        Me.MaintenanceGridControl.Name = "MaintenanceGridControl"
        Me.MaintenanceGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repoCategoryTextTE})
        Me.MaintenanceGridControl.Size = New System.Drawing.Size(408, 341)
        Me.MaintenanceGridControl.TabIndex = 1
        Me.MaintenanceGridControl.UseEmbeddedNavigator = True
        Me.MaintenanceGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'CategoryExpensesBindingSource
        '
        Me.CategoryExpensesBindingSource.DataSource = Me.CategoryExpensesCollection
        '
        'CategoryExpensesCollection
        '
        Me.CategoryExpensesCollection.ObjectType = GetType(Global.vellaLix.Data.CategoryExpenses)
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCategoryExpenseGUID, Me.colCategoryExpense, Me.colIsCapital})
        Me.GridView1.GridControl = Me.MaintenanceGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        '
        'colCategoryExpenseGUID
        '
        Me.colCategoryExpenseGUID.FieldName = "CategoryExpenseGUID"
        Me.colCategoryExpenseGUID.Name = "colCategoryExpenseGUID"
        '
        'colCategoryExpense
        '
        Me.colCategoryExpense.AppearanceHeader.Options.UseTextOptions = True
        Me.colCategoryExpense.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCategoryExpense.Caption = "Category Name"
        Me.colCategoryExpense.ColumnEdit = Me.repoCategoryTextTE
        Me.colCategoryExpense.FieldName = "CategoryExpense"
        Me.colCategoryExpense.Name = "colCategoryExpense"
        Me.colCategoryExpense.Visible = True
        Me.colCategoryExpense.VisibleIndex = 0
        Me.colCategoryExpense.Width = 747
        '
        'colIsCapital
        '
        Me.colIsCapital.AppearanceCell.Options.UseTextOptions = True
        Me.colIsCapital.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colIsCapital.AppearanceHeader.Options.UseTextOptions = True
        Me.colIsCapital.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colIsCapital.Caption = "Capital Expense"
        Me.colIsCapital.FieldName = "IsCapital"
        Me.colIsCapital.Name = "colIsCapital"
        Me.colIsCapital.Visible = True
        Me.colIsCapital.VisibleIndex = 1
        Me.colIsCapital.Width = 343
        '
        'repoCategoryTextTE
        '
        Me.repoCategoryTextTE.AutoHeight = False
        Me.repoCategoryTextTE.MaxLength = 50
        Me.repoCategoryTextTE.Name = "repoCategoryTextTE"
        '
        'CategoryExpensesView
        '
        Me.Controls.Add(Me.MaintenanceGridControl)
        Me.Name = "CategoryExpensesView"
        Me.Size = New System.Drawing.Size(408, 341)
        CType(Me.MaintenanceGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CategoryExpensesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CategoryExpensesCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoCategoryTextTE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MaintenanceGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CategoryExpensesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CategoryExpensesCollection As DevExpress.Xpo.XPCollection
    Friend WithEvents colCategoryExpenseGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCategoryExpense As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIsCapital As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repoCategoryTextTE As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
End Class
