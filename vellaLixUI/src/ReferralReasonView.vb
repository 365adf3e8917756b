' A grid control for maintaining referral reasons. It binds a DevExpress grid to a referral-reason
' dataset through ReferralReasonBindingSource and passes change handling to a
' ReferralReasonPresenter that it creates around itself. Edits collect in the dataset and are
' committed to the binding source before ApplyChanges calls the presenter's Update. Deletes from
' the Delete key or the navigator's Remove button first ask for confirmation, then check
' referential integrity. If the record is still referenced, its related records are shown instead
' of deleting it.
Imports DevExpress.XtraEditors
Imports vellaLix.MPPresenter
Imports vellaLix.MPBF
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Public Class ReferralReasonView
    Implements IReferralReason
    Implements IMaintenanceControlGrid

#Region " Windows Form Designer generated code "

    Public Sub New(ByVal BaseMaintenance As IBaseMaintenance)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The handler is attached only after InitializeComponent, because the navigator does not
        ' exist before that call.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick

        'Add any initialization after the InitializeComponent() call
        Global.vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)
        ' The presenter gets this view so it can call back through IReferralReason.
        ' _baseMaintenance is assigned afterwards, so it is still Nothing during anything the
        ' presenter's constructor triggers.
        Me.presenter = New ReferralReasonPresenter(Me)
        _baseMaintenance = BaseMaintenance

        ' change tooltip captions of embedded navigator buttons
        With MaintenanceGridControl.EmbeddedNavigator.Buttons
            ' These set only the navigator tooltips; the buttons keep their behaviour.
            .Append.Hint = "Add"
            .CancelEdit.Hint = "Cancel Edit"
            .Edit.Hint = "Edit"
            .EndEdit.Hint = "End Edit"
            .First.Hint = "First"
            .Last.Hint = "Last"
            .Next.Hint = "Next"
            .NextPage.Hint = "Next Page"
            .Prev.Hint = "Previous"
            .PrevPage.Hint = "Previous Page"
            .Remove.Hint = "Remove"
        End With
    End Sub

#End Region
    ''' <summary>
    ''' Host maintenance screen, used to show records that refer to the focused referral reason.
    ''' </summary>
    Private _baseMaintenance As IBaseMaintenance
    Private _mri As MaintenanceReferentialIntegrity
    Private presenter As ReferralReasonPresenter

#Region " IReferralReason Members "

    ''' <summary>
    ''' Column names used to read the focused row's key and display text; they must match the
    ''' dataset's column names.
    ''' </summary>
    Private Const IDField As String = "ReferralReasonGUID"
    Private Const FieldName As String = "ReferralReason"

    Public Sub AddNew() Implements MPPresenter.IReferralReason.AddNew, IMaintenanceControlGrid.AddNew
        Me.ReferralReasonBindingSource.AddNew()
    End Sub

    Public Sub ApplyChanges() Implements MPPresenter.IReferralReason.ApplyChanges, IMaintenanceControlGrid.ApplyChanges
        Me.ReferralReasonBindingSource.EndEdit()
        Me.presenter.Update()
    End Sub

    Public Sub Cancel() Implements MPPresenter.IReferralReason.Cancel, IMaintenanceControlGrid.Cancel
        Me.ReferralReasonBindingSource.CancelEdit()
    End Sub

    Public Property ReferralReasonList() As MPBF.ReferralReasonDataSet Implements MPPresenter.IReferralReason.ReferralReasonList
        Get
            ' The getter reads from the presenter, while the setter rebinds the grid, so the two
            ' sides can refer to different dataset objects.
            Return Me.presenter.ReferralReasonList
        End Get
        Set(ByVal value As MPBF.ReferralReasonDataSet)
            With Me.ReferralReasonBindingSource
                ' Suspending binding lets DataSource and DataMember change together, so the grid
                ' never binds a new source with the old member. Passing Nothing throws at
                ' value.ReferralReason.
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.ReferralReason.TableName
                .ResumeBinding()
            End With
        End Set
    End Property

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        ' The grid is exported with a title that ends in today's date in yyyyMMdd form, which
        ' makes each day's export name distinct.
        MainForm.ExportReportToExcel(Me.GridView1, String.Format("Data Maintenance - Referral Reason ({0})",
                                                   Format(Date.Now, "yyyyMMdd")), Nothing)
    End Sub

    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        If Me.MaintenanceGridControl.IsPrintingAvailable Then
            Me.MaintenanceGridControl.ShowPrintPreview()
        Else
            XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            ' Handled stops the grid's own delete, so the confirmation and integrity check always
            ' run.
            e.Handled = True
        End If
    End Sub

    Public Function CanDeleteRecord(ByVal RecordID As System.Guid) As Boolean
        ' A fresh integrity checker is created for each call, and _mri holds only the latest one.
        _mri = New vellaLix.MPPresenter.MaintenanceReferentialIntegrity
        Return _mri.OKToDelete(MPPresenter.ApplicationEnums.MaintenanceTables.ReferralReason, RecordID)
    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        Dim result As DialogResult = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
        Select Case result
            Case DialogResult.OK
                ' With no focused row, the cell value is Nothing, and VB converts it to Guid.Empty
                ' here.
                Dim recordID As Guid = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
                Dim recordName As String = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))

                If CanDeleteRecord(recordID) Then
                    Dim row As MPBF.ReferralReasonDataSet.ReferralReasonRow = ReferralReasonList.ReferralReason.FindByReferralReasonGUID(recordID)
                    ' The guard covers a key that has no row. Delete only marks the row in the
                    ' dataset, so HasChanges then returns True.
                    If row IsNot Nothing Then row.Delete()
                Else
                    Me._baseMaintenance.ShowDeletionRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.ReferralReason, recordID, recordName, False)
                End If
            Case DialogResult.Cancel
                Return
        End Select
    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            Me.DeleteRecord()
            ' Without Handled, the navigator would remove the row itself and skip the confirmation
            ' and integrity check.
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements MPPresenter.IReferralReason.HasChanges, IMaintenanceControlGrid.HasChanges
        ' EndEdit pushes a pending cell edit into the dataset so it counts. The cast needs the
        ' ReferralReasonList setter to have run, or the DataSource is not a DataSet.
        Me.ReferralReasonBindingSource.EndEdit()
        Return CType(Me.ReferralReasonBindingSource.DataSource, DataSet).HasChanges
    End Function

#End Region

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        ' These defaults are always overwritten by GetRecord through ByRef.
        Dim recordID As Guid = Guid.Empty
        Dim recordName As String = String.Empty

        GetRecord(recordID, recordName)
        Me._baseMaintenance.ShowRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.ReferralReason, recordID, recordName, False)
    End Sub

    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)
        RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        ' Whatever the argument, rows are restyled with alternating appearance enabled and any
        ' active filter is cleared, so no stale filter hides rows once the filter row is off.
        GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        GridView1.Appearance.Row.BackColor = System.Drawing.Color.PowderBlue
        GridView1.Appearance.Row.Options.UseBackColor = True
        GridView1.OptionsView.EnableAppearanceEvenRow = True
        GridView1.OptionsView.EnableAppearanceOddRow = True
        GridView1.ActiveFilter.Clear()
    End Sub

End Class
