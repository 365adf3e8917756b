' Provides the grid screen for maintaining postcode records, with add, edit, delete, print, export
' and related-record lookup. A PostcodesPresenter is built around this view. The list property
' setters only rebind the controls, while their getters read back from the presenter. Grid edits
' go through PostcodeBindingSource into the bound dataset and are saved only when ApplyChanges
' calls the presenter's Update. Deletes first confirm with the user, then check referential
' integrity row by row, and stop at the first postcode still in use.
Imports DevExpress.XtraEditors
Imports vellaLix.MPBF
Imports vellaLix.UI.BaseMaintenance
Imports vellaLix.MPPresenter

Public Class PostcodesView
    Implements MPPresenter.IPostcodePresenter
    Implements IMaintenanceControlGrid

    Private Const IDField As String = "PostcodeGUID"
    Private Const FieldName As String = "Postcode"

    Private _baseMaintenance As MPPresenter.IBaseMaintenance
    Public Sub New(ByVal BaseMaintenance As MPPresenter.IBaseMaintenance)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick
        ShowFindPanelAndDisableFilters(MaintenanceGrid)
        ' The presenter receives this view as its IPostcodePresenter. _baseMaintenance is assigned
        ' only after this line, so it is still Nothing while the presenter's constructor runs.
        presenter = New MPPresenter.PostcodesPresenter(Me)
        _baseMaintenance = BaseMaintenance
    End Sub

    Private presenter As MPPresenter.PostcodesPresenter
    Public Property PostcodeList() As MPBF.PostcodeDataSet Implements MPPresenter.IPostcodePresenter.PostcodeList
        Get
            Return presenter.PostcodeList
        End Get
        Set(ByVal value As MPBF.PostcodeDataSet)
            With PostcodeBindingSource
                ' Suspending binding lets DataSource and DataMember change together, so the grid
                ' never binds to the dataset without its table member. A Nothing value fails when
                ' value.Postcode is read.
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.Postcode.TableName
                .ResumeBinding()
            End With
        End Set
    End Property

    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew
        PostcodeBindingSource.AddNew()
    End Sub
    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges
        ' EndEdit commits the row the user is still editing into the dataset, so Update sees that
        ' change too.
        PostcodeBindingSource.EndEdit()
        presenter.Update()
    End Sub
    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel
        PostcodeBindingSource.CancelEdit()
    End Sub
    Public Property StateList() As StateRegionDataSet Implements MPPresenter.IPostcodePresenter.StateList
        Get
            Return presenter.StateList
        End Get
        Set(ByVal value As StateRegionDataSet)
            ' The state lookup stores StateID as its value and shows the StateRegion text.
            With ddStates
                .DataSource = value.StateRegion
                .ValueMember = value.StateRegion.StateIDColumn.ColumnName
                .DisplayMember = value.StateRegion.StateRegionColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property
    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        MainForm.ExportReportToExcel(GridView1, String.Format("Data Maintenance - Post Codes ({0})", Format(DateTime.Now, "yyyyMMdd")), Nothing)
    End Sub
    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        If MaintenanceGridControl.IsPrintingAvailable Then
            MaintenanceGridControl.ShowPrintPreview()
        Else
            XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        ' The Delete key takes the same confirmed, integrity-checked path as the navigator's
        ' Remove button. Marking it handled stops the grid's own key handling.
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

    Public Function CanDeleteRecord(RecordID As Guid) As Boolean Implements MPPresenter.IPostcodePresenter.CanDeleteRecord
        Dim MRI As New MPPresenter.MaintenanceReferentialIntegrity
        ' Asks whether records in other maintenance tables still refer to this postcode.
        Return MRI.OKToDelete(ApplicationEnums.MaintenanceTables.Postcode, RecordID)
    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        Dim result As DialogResult = XtraMessageBox.Show("Delete Selected Record/s?", "Confirm Delete", MessageBoxButtons.OKCancel)
        Select Case result
            Case Windows.Forms.DialogResult.OK
                Dim SelectedRowHandles() As Integer = GridView1.GetSelectedRows
                ' Handles are sorted ascending and then walked from the highest down. For handles
                ' 2, 5 and 7, the order is 7, 5, 2, so deleting a row cannot shift a handle that
                ' is still to be processed.
                Array.Sort(SelectedRowHandles)
                Dim Cursor As Cursor = System.Windows.Forms.Cursor.Current
                Dim PostcodeID As Guid
                Try
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    For rowsDeleted As Integer = SelectedRowHandles.Length - 1 To 0 Step -1
                        PostcodeID = GridView1.GetRowCellValue(SelectedRowHandles(rowsDeleted), "PostcodeGUID")
                        Dim PostcodeName As String = GridView1.GetRowCellDisplayText(SelectedRowHandles(rowsDeleted), "Postcode")
                        If CanDeleteRecord(PostcodeID) Then
                            ' Rows are marked Deleted in the dataset and reach the store only
                            ' through ApplyChanges. A GUID with no matching row is skipped.
                            Dim DeleteRow = PostcodeList.Postcode.FindByPostcodeGUID(PostcodeID)
                            If DeleteRow IsNot Nothing Then
                                DeleteRow.Delete()
                            End If
                        Else
                            ' Restores the saved cursor before the related-records dialog opens.
                            ' Rows deleted earlier in the loop stay marked deleted after the early
                            ' exit.
                            Cursor.Current = Cursor
                            _baseMaintenance.ShowDeletionRelatedRecords(ApplicationEnums.MaintenanceTables.Postcode, PostcodeID, PostcodeName, False)
                            Exit Sub
                        End If
                    Next
                Finally
                    System.Windows.Forms.Cursor.Current = Cursor
                End Try
            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select
    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        ' Only the Remove button is taken over. Other navigator buttons keep their default
        ' behaviour.
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        ' Commits any open edit first, so a change still being typed counts. The cast needs
        ' PostcodeList to have been set.
        PostcodeBindingSource.EndEdit()
        Return CType(PostcodeBindingSource.DataSource, DataSet).HasChanges()
    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        Dim RecordID As Guid = Guid.Empty
        Dim RecordName As String = String.Empty
        GetRecord(RecordID, RecordName)
        ' Shows the related records for the focused row, not for the whole selection.
        _baseMaintenance.ShowRelatedRecords(ApplicationEnums.MaintenanceTables.Postcode, RecordID, RecordName, False)
    End Sub
    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)
        RecordID = GridView1.GetFocusedRowCellValue(GridView1.Columns.Item("PostcodeGUID"))
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns.Item("Postcode"))
    End Sub

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

    ''' <summary>
    ''' Besides toggling the auto filter row, each call reapplies the row colours and clears the
    ''' active filter, so an existing filter is dropped whether the row is shown or hidden.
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
