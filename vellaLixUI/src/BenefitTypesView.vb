Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports vellaLix.MPBF
Imports vellaLix.MPPresenter
Imports System.Guid
Imports DevExpress.XtraGrid.Views.Grid
Imports vellaLix
Imports vellaLix.UI.MainForm
Imports MaintRI = vellaLix.MPPresenter.MaintenanceReferentialIntegrity
Imports vellaLix.MPPresenter.ApplicationEnums


Public Class BenefitTypesView
    Implements IBenefitTypes, IMaintenanceControlGrid

    Private _baseMaintenance As IBaseMaintenance


    Private presenter As BenefitTypesPresenter

    ''' <summary>
    ''' These must match the column FieldName values in the designer. Columns(name) returns Nothing
    ''' when there is no match.
    ''' </summary>
    Private Const IDField As String = "BenefitTypeGUID"
    Private Const FieldName As String = "BenefitType"
#Region "Constructor"
    Sub New(ByVal BaseMaintenance As IBaseMaintenance)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Code in this region should remain in the constructor.
        ' If you need to place code, place it at the end of this method.

        vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)

        presenter = New BenefitTypesPresenter(Me)
        _baseMaintenance = BaseMaintenance

        'customize DevEx embedded grid navigator tooltips
        MaintenanceGridControl.EmbeddedNavigator.Buttons.Append.Hint = "Add"
        MaintenanceGridControl.EmbeddedNavigator.Buttons.CancelEdit.Hint = "Cancel Edit"
        MaintenanceGridControl.EmbeddedNavigator.Buttons.Edit.Hint = "Edit"
        MaintenanceGridControl.EmbeddedNavigator.Buttons.EndEdit.Hint = "End Edit"
        MaintenanceGridControl.EmbeddedNavigator.Buttons.First.Hint = "First"
        MaintenanceGridControl.EmbeddedNavigator.Buttons.Last.Hint = "Last"
        MaintenanceGridControl.EmbeddedNavigator.Buttons.Next.Hint = "Next"
        MaintenanceGridControl.EmbeddedNavigator.Buttons.NextPage.Hint = "Next Page"
        MaintenanceGridControl.EmbeddedNavigator.Buttons.Prev.Hint = "Previous"
        MaintenanceGridControl.EmbeddedNavigator.Buttons.PrevPage.Hint = "Previous Page"
        MaintenanceGridControl.EmbeddedNavigator.Buttons.Remove.Hint = "Remove"

    End Sub
#End Region

#Region "Properties"
    Public Property BenefitTypesList As BenefitTypeDataSet Implements IBenefitTypes.BenefitTypesList
        Get
            ' This reads from the presenter, not from the binding source the setter fills.
            ' DeleteRecord finds rows through this getter.
            Return presenter.BenefitTypesList
        End Get
        Set(ByVal value As BenefitTypeDataSet)
            'set the datasource and datamember properties
            With BenefitTypesBindingSource
                ' Binding is suspended so the grid does not rebind between the DataSource and
                ' DataMember changes. Value must not be Nothing, because DataMember is read from
                ' its BenefitType table.
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.BenefitType.TableName
                .ResumeBinding()
            End With
        End Set
    End Property
#End Region

#Region "Methods"

#Region "Maintenance Control"


    ''' <summary>
    ''' add a new record to the maintenance grid
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew
        BenefitTypesBindingSource.AddNew()
    End Sub


    ''' <summary>
    ''' save changes to the maintenance control
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges
        'this statement commit any edits to the bindingsource to the underlying dataset
        BenefitTypesBindingSource.EndEdit()
        ' EndEdit must run first so that the row still being edited is included in the update.
        presenter.Update()
    End Sub


    ''' <summary>
    ''' CancelEdit only reverts the uncommitted edit on the current row. Changes already ended stay
    ''' in the dataset.
    ''' </summary>
    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel

        'rollback dataset
        BenefitTypesBindingSource.CancelEdit()

    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        ' The report title carries the current date in yyyyMMdd form.
        MainForm.ExportReportToExcel(Me.GridView1, _
                                     String.Format("Data Maintenance - Benefit Types ({0})", Format(Date.Now, "yyyyMMdd")), _
                                     Nothing)

    End Sub

    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        'Check if printing is available
        If Me.MaintenanceGridControl.IsPrintingAvailable Then
            ' Open the Preview window.
            Me.MaintenanceGridControl.ShowPrintPreview()
        Else
            XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

#End Region

#Region "Grid events"


    'capture the delete keypress so we can reuse the delete functionality
    Private Sub GridView1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            Me.DeleteRecord()
            ' This stops the grid's own delete, which would remove the row without the
            ' confirmation and reference check.
            e.Handled = True
        End If
    End Sub


    Public Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean Implements IBenefitTypes.CanDeleteRecord
        Dim riCheck As New MaintRI
        Return riCheck.OKToDelete(MaintenanceTables.BenefitType, RecordID)

    End Function
    ''' <summary>
    ''' delete record in grid
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        If XtraMessageBox.Show("Delete Record?", _
                               "Confirm Delete", _
                               MessageBoxButtons.OKCancel _
                               ) = DialogResult.OK Then

            ' This assumes a focused row whose ID cell holds a Guid, since the Object value is
            ' converted implicitly.
            Dim RecordID As Guid = GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))
            Dim RecordName As String = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))

            'determine if the record to be deleted is referenced in other tables that updated using referential integrity in the application
            If CanDeleteRecord(RecordID) Then
                ' The row is looked up by primary key in the presenter's dataset. If it is not
                ' found, nothing is deleted and no message is shown.
                Dim row As BenefitTypeDataSet.BenefitTypeRow = BenefitTypesList.BenefitType.FindByBenefitTypeGUID(RecordID)
                ' Delete only marks the row as deleted; the database changes when ApplyChanges
                ' calls presenter.Update. An Added row that was never saved is removed outright.
                If row IsNot Nothing Then row.Delete()
            Else
                'record referenced in other tables - show list of referencing records
                _baseMaintenance.ShowDeletionRelatedRecords(MaintenanceTables.BenefitType, _
                                                            RecordID, _
                                                            RecordName, _
                                                            False)

            End If
        End If
    End Sub


    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles MaintenanceGridControl.EmbeddedNavigator.ButtonClick
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            Me.DeleteRecord()
            ' This stops the navigator's own Remove, which would skip the confirmation and
            ' reference check.
            e.Handled = True
        End If
    End Sub


    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        'make sure in edit mode are committed to the dataset
        BenefitTypesBindingSource.EndEdit()
        ' This cast only works while DataSource is a DataSet, as the BenefitTypesList setter
        ' assigns. EndEdit runs first so that a pending cell edit counts as a change.
        Return DirectCast(BenefitTypesBindingSource.DataSource, DataSet).HasChanges
    End Function


    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        Dim RecordID As System.Guid = System.Guid.Empty
        Dim RecordName As String = String.Empty
        GetRecord(RecordID, RecordName)
        'call the MainForm to show the user control that shows records related to this table based on the user selected record
        _baseMaintenance.ShowRelatedRecords(MaintenanceTables.BenefitType, _
                                            RecordID, _
                                            RecordName, _
                                            False)

    End Sub


    ''' <summary>
    ''' fill the incoming ByRef variables with information from the selected grid row
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)
        RecordID = GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub


    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

    ''' <summary>
    ''' show or hide the autofilterrow and clear any active filters
    ''' </summary>
    ''' <param name="ShowAutoFilterRow"></param>
    ''' <remarks></remarks>
    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        ' The row colour is applied whether the filter row is being shown or hidden.
        GridView1.Appearance.Row.BackColor = System.Drawing.Color.PowderBlue
        GridView1.Appearance.Row.Options.UseBackColor = True
        GridView1.OptionsView.EnableAppearanceEvenRow = True
        GridView1.OptionsView.EnableAppearanceOddRow = True
        ' Clearing the filter makes rows hidden by the auto filter row visible again, even when
        ' that row is hidden.
        GridView1.ActiveFilter.Clear()
    End Sub

#End Region
#End Region

End Class
