' A maintenance screen for food categories: a grid bound through FoodCategoryBindingSource to a
' category dataset, with a second binding source for food groups. The constructor hands this view
' to a new FoodCategorysPresenter; the property getters read back from that presenter, while the
' setters rebind the grid. Edits are committed to the dataset with EndEdit before the presenter's
' Update saves them and before HasChanges checks them. Both the Delete key and the navigator's
' Remove button go through DeleteRecord, which asks for confirmation and a linked-record check
' before marking the row deleted.
Imports vellaLix.MPPresenter
Imports System.Windows.Forms
Public Class FoodCategorysView
    Implements MPPresenter.IFoodCategorys
    Implements IMaintenanceControlGrid
    Private presenter As FoodCategorysPresenter

    ''' <summary>
    ''' Names the grid column that DeleteRecord reads to get the focused row's key.
    ''' </summary>
    Const IDField = "FoodCategoryID"

    Public Sub New()
        InitializeComponent()
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick
        BaseMaintenance.ShowFindPanelAndDisableFilters(MaintenanceGrid)
        ' The presenter is created last, so the grid, its handler and the find panel are already
        ' set up when it receives this view.
        presenter = New FoodCategorysPresenter(Me)
    End Sub

    Public Property FoodCategorysList() As MPBF.FoodCategoryDataSet Implements MPPresenter.IFoodCategorys.FoodCategorysList
        Get
            Return presenter.FoodCategorysList
        End Get
        Set(ByVal value As MPBF.FoodCategoryDataSet)
            ' Binding is suspended while both DataSource and DataMember change, so the grid never
            ' binds to a half-set source. DataMember names the FoodCategory table, so the rows
            ' listed are that table's rows rather than the dataset. A Nothing value would fail on
            ' value.FoodCategory.
            With FoodCategoryBindingSource
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.FoodCategory.TableName
                .ResumeBinding()
            End With
        End Set
    End Property

    Public Sub AddNew() Implements MPPresenter.IFoodCategorys.AddNew, IMaintenanceControlGrid.AddNew
        FoodCategoryBindingSource.AddNew()
    End Sub

    Public Sub ApplyChanges() Implements MPPresenter.IFoodCategorys.ApplyChanges, IMaintenanceControlGrid.ApplyChanges
        ' EndEdit pushes the row still being edited into the dataset first; otherwise
        ' presenter.Update would miss that pending edit.
        FoodCategoryBindingSource.EndEdit()
        presenter.Update()
    End Sub

    Public Sub Cancel() Implements MPPresenter.IFoodCategorys.Cancel, IMaintenanceControlGrid.Cancel
        ' CancelEdit discards only the current uncommitted edit; rows already ended stay changed.
        FoodCategoryBindingSource.CancelEdit()
    End Sub

    Public Property FoodGroups() As MPBF.FoodGroupsDataSet Implements MPPresenter.IFoodCategorys.FoodGroups
        Get
            Return presenter.FoodGroupList
        End Get
        Set(ByVal value As MPBF.FoodGroupsDataSet)
            With FoodGroupsBindingSource
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.FoodGroups.TableName
                .ResumeBinding()
            End With
        End Set
    End Property

    Public Sub ExcelExport(ByVal fileLocation As String) Implements MPPresenter.IFoodCategorys.ExcelExport, IMaintenanceControlGrid.ExcelExport
        ' The export title carries today's date as eight digits, year then month then day.
        MainForm.ExportReportToExcel(GridView1, "Data Maintenance - Food Categories (" & Format(System.DateTime.Now, "yyyyMMdd") & ")", Nothing)
    End Sub

    Public Sub PrintGrid() Implements MPPresenter.IFoodCategorys.PrintGrid, IMaintenanceControlGrid.PrintGrid
        Try
            ' Availability is checked before previewing, and any exception is shown as a message
            ' instead of being thrown to the caller.
            If MaintenanceGridControl.IsPrintingAvailable Then
                MaintenanceGridControl.ShowPrintPreview()
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("Error printing list: " & vbCrLf & ex.Message, "Printing error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            ' Marking the key handled keeps the grid from deleting on its own, so only the
            ' confirmed path runs.
            e.Handled = True
        End If
    End Sub

    Public Function CanDeleteRecord(ByVal RecordID As String) As Boolean Implements MPPresenter.IFoodCategorys.CanDeleteRecord
        Dim refIntegrity As New MaintenanceReferentialIntegrity
        Return refIntegrity.OKToDelete("FoodCategory", RecordID)
    End Function

    Public Sub DeleteRecord() Implements MPPresenter.IFoodCategorys.DeleteRecord, IMaintenanceControlGrid.DeleteRecord
        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)

        Select Case result
            Case Windows.Forms.DialogResult.OK
                ' The focused row's ID is read as a string and checked for links under the table
                ' name "FoodCategory"; linked records block the delete and show the message below.
                If CanDeleteRecord(CStr(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)))) Then
                    Dim selectedCategory As MPBF.FoodCategoryDataSet.FoodCategoryRow = FoodCategorysList.FoodCategory.FindByFoodCategoryID(CStr(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))))
                    If Not selectedCategory Is Nothing Then
                        ' Delete only marks the row in the dataset; saving that change is left to
                        ' ApplyChanges.
                        selectedCategory.Delete()
                    End If
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("The record you are attempting to delete is linked to other existing Records." & vbCrLf & _
                                        "It cannot be removed until those links are removed or changed.", _
                                        "Linked records in database", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select

    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            ' Handled here for the same reason as the Delete key: removal must go through the
            ' confirmation.
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements MPPresenter.IFoodCategorys.HasChanges, IMaintenanceControlGrid.HasChanges
        ' EndEdit first, so an edit still open in the grid counts as a change. The cast relies on
        ' DataSource being the dataset set by FoodCategorysList.
        FoodCategoryBindingSource.EndEdit()
        Return DirectCast(FoodCategoryBindingSource.DataSource, DataSet).HasChanges()
    End Function

    Public Sub ShowRelatedRecords() Implements MPPresenter.IFoodCategorys.ShowRelatedRecords, IMaintenanceControlGrid.ShowRelatedRecords
        'there are no related records that need to be shown  - nothing to do here
    End Sub
    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements MPPresenter.IFoodCategorys.MaintenanceGrid, IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

    ''' <summary>
    ''' Besides toggling the auto-filter row, this sets the row colours and clears any active
    ''' filter, so turning the row off leaves no hidden filter applied.
    ''' </summary>
    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        GridView1.Appearance.Row.BackColor = Color.PowderBlue
        GridView1.Appearance.Row.Options.UseBackColor = True
        GridView1.OptionsView.EnableAppearanceEvenRow = True
        GridView1.OptionsView.EnableAppearanceOddRow = True
        GridView1.ActiveFilter.Clear()
    End Sub
End Class
