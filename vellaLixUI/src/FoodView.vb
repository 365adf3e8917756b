' Maintains food records in a DevExpress grid. It binds a food data set and a food category data
' set from a FoodPresenter to two binding sources, and passes add, cancel, save, delete, export,
' print and filter requests to the grid or the presenter. Reads of the list properties go back to
' the presenter, while writes rebind the grid. Deletion, from the Delete key or the navigator's
' Remove button, asks for confirmation and runs a reference check before marking the row deleted.
' Changes reach storage only when ApplyChanges calls the presenter's Update.
Imports vellaLix.MPPresenter
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports vellaLix.MPBF
Imports DevExpress.Utils

Partial Public Class FoodView
    Implements IFood, IMaintenanceControlGrid

    ''' <summary>
    ''' Column whose focused-row value is both passed to the reference check and used as the key for
    ''' FindByFoodID.
    ''' </summary>
    Private Const IDField As String = "FoodID"
    Private presenter As MPPresenter.FoodPresenter

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Sends the navigator's Remove button through DeleteRecord, so it gets the same
        ' confirmation and reference check as the Delete key.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick
        BaseMaintenance.ShowFindPanelAndDisableFilters(MaintenanceGrid)
        BaseMaintenance.ShowFindPanelAndDisableFilters(MaintenanceGrid)
        'Add any initialization after the InitializeComponent() call

        presenter = New FoodPresenter(Me)
    End Sub

    Public Property FoodList() As MPBF.FoodDataSet Implements IFood.FoodList
        Get
            ' Returns the presenter's data set rather than the binding source's DataSource.
            Return presenter.FoodList
        End Get
        Set(ByVal value As MPBF.FoodDataSet)
            With FoodBindingSource
                ' Binding is suspended while DataSource and DataMember change, so the grid never
                ' binds to the data set before the table name is set.
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.Food.TableName
                .ResumeBinding()
            End With
        End Set
    End Property

    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew
        FoodBindingSource.AddNew()
    End Sub

    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges
        ' Commits the row being edited into the data set first, so the presenter's Update includes
        ' the last edited cell.
        Me.FoodBindingSource.EndEdit()
        presenter.Update()
    End Sub

    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel
        FoodBindingSource.CancelEdit()
    End Sub

    Private Sub FoodView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Property FoodCategoryList() As MPBF.FoodCategoryDataSet Implements IFood.FoodCategoryList
        Get
            Return presenter.FoodCategoryList
        End Get
        Set(ByVal value As MPBF.FoodCategoryDataSet)
            With FoodCategoryBindingSource
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.FoodCategory.TableName
                .ResumeBinding()
            End With
        End Set
    End Property

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        ' The title carries the current date in yyyyMMdd form.
        MainForm.ExportReportToExcel(Me.GridView1, _
                                     String.Format("Data Maintenance - Foods ({0})",
                                                   Format(DateTime.Now, "yyyyMMdd")), Nothing)
    End Sub

    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        Try
            ' Shows a preview only when printing is available; otherwise, and on any exception,
            ' the user gets a message box.
            If (Me.MaintenanceGridControl.IsPrintingAvailable) Then
                Me.MaintenanceGridControl.ShowPrintPreview()
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("Error printing list: " & vbCrLf & ex.Message, "Printing error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            ' Marking the key handled stops the grid's own Delete handling, so rows are removed
            ' only through DeleteRecord.
            e.Handled = True
        End If
    End Sub

    Public Function CanDeleteRecord(ByVal RecordID As String) As Boolean
        Dim referenceCheck As New MPPresenter.MaintenanceReferentialIntegrity
        Return referenceCheck.OKToDelete("Foods", RecordID)
    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        Dim response As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
        Select Case response
            Case DialogResult.OK
                ' The focused row's FoodID is read as a string and checked against references
                ' under "Foods" before anything is deleted.
                If CanDeleteRecord(CStr(GridView1.GetFocusedRowCellValue(GridView1.Columns.Item(IDField)))) Then
                    Dim selectedData As MPBF.FoodDataSet.FoodRow = FoodList.Food.FindByFoodID(CStr(GridView1.GetFocusedRowCellValue(GridView1.Columns.Item(IDField))))
                    ' Delete only marks the row in the data set; storage changes on ApplyChanges.
                    ' No matching row means nothing happens.
                    If selectedData IsNot Nothing Then selectedData.Delete()
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("The record you are attempting to delete is linked to other existing Records." & vbCrLf & "It cannot be removed until those links are removed or changed.", "Linked records in database", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                End If
            ' Cancelling leaves the data untouched.
            Case DialogResult.Cancel

        End Select
    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        ' Ends any pending edit first, so an uncommitted cell change still counts as a change.
        Me.FoodBindingSource.EndEdit()
        ' Relies on the FoodList setter having made the binding source's DataSource a DataSet.
        Dim FoodDataSet As System.Data.DataSet = CType(Me.FoodBindingSource.DataSource, System.Data.DataSet)
        Return FoodDataSet.HasChanges
    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords

    End Sub

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

    ''' <summary>
    ''' Besides showing or hiding the filter row, each call reapplies the row colours and clears the
    ''' active filter, so hiding the row leaves no filter in effect.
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
