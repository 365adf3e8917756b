''' <summary>
''' Contract for an editable grid screen: add, delete, apply or cancel edits, check pending changes,
''' export to Excel, print, filter and show related records.
''' </summary>
Public Interface IMaintenanceControlGrid
    Sub ApplyChanges()
    Sub AddNew()
    Sub Cancel()
    Sub ExcelExport(ByVal fileLocation As String)
    Sub PrintGrid()
    Sub DeleteRecord()
    Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean)
    Sub ShowRelatedRecords()
    Function HasChanges() As Boolean
    ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView
End Interface
