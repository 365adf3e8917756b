' Provides the grid screen for maintaining supplement records. It is the view a
' SupplementsPresenter drives, and a maintenance host calls it through IMaintenanceControlGrid.
' Data reaches the grid when the SupplementsList setter binds it into SupplementsBindingSource.
' Edits are committed to the binding source before the presenter's Update runs. Deletes need
' confirmation and a referential integrity check before the dataset row is deleted. The Delete key
' and the navigator's Remove button both route into DeleteRecord, which uses the IDField and
' FieldName columns of the focused row.
Imports DevExpress.XtraEditors
Imports vellaLix.MPPresenter

Public Class SupplementsView
    Implements ISupplements, IMaintenanceControlGrid

    ''' <summary>
    ''' Host passed to the constructor, used to show related records both when a delete is blocked
    ''' and on request.
    ''' </summary>
    Private _baseMaintenance As MPPresenter.IBaseMaintenance
    ''' <summary>
    ''' Replaced by a new instance on every CanDeleteRecord call.
    ''' </summary>
    Private _mri As MaintenanceReferentialIntegrity
    Private presenter As SupplementsPresenter

    ''' <summary>
    ''' Primary key field
    ''' </summary>
    Const IDField As String = "SupplementGUID"
    ''' <summary>
    ''' Name, or description field
    ''' </summary>
    Const FieldName As String = "SupplementDescription"

    Public Sub New(ByVal BaseMaintenance As MPPresenter.IBaseMaintenance)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Attached in code so the navigator's Remove button runs DeleteRecord, with its
        ' confirmation and integrity check, instead of the grid's own removal.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick

        ' Add any initialization after the InitializeComponent() call.
        vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)

        Me.presenter = New MPPresenter.SupplementsPresenter(Me)

        _baseMaintenance = BaseMaintenance

        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Append.Hint = "Add"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.CancelEdit.Hint = "Cancel Edit"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Edit.Hint = "Edit"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.EndEdit.Hint = "End Edit"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.First.Hint = "First"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Last.Hint = "Last"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Next.Hint = "Next"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.NextPage.Hint = "Next Page"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Prev.Hint = "Previous"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.PrevPage.Hint = "Previous Page"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Remove.Hint = "Remove"

    End Sub

    Public Property SupplementsList As vellaLix.MPBF.SupplementsDataSet Implements MPPresenter.ISupplements.SupplementsList
        Get
            Return Me.presenter.SupplementsList
        End Get
        Set(ByVal value As vellaLix.MPBF.SupplementsDataSet)

            ' Binding is suspended so the new dataset and its table name are applied together
            ' rather than rebinding after each assignment.
            With Me.SupplementsBindingSource
                .SuspendBinding()
                .DataSource = value
                ' Binding to the Supplements table name makes the list show that table's rows
                ' rather than the dataset itself.
                .DataMember = value.Supplements.TableName
                .ResumeBinding()
            End With
        End Set
    End Property

    Public Sub AddNew() Implements MPPresenter.ISupplements.AddNew, IMaintenanceControlGrid.AddNew

        Me.SupplementsBindingSource.AddNew()

    End Sub

    Public Sub ApplyChanges() Implements MPPresenter.ISupplements.ApplyChanges, IMaintenanceControlGrid.ApplyChanges

        With Me.SupplementsBindingSource
            ' Pushes any row still being edited into the dataset first, so presenter.Update
            ' includes it.
            .EndEdit()
            Me.presenter.Update()
        End With

    End Sub

    Public Sub Cancel() Implements MPPresenter.ISupplements.Cancel, IMaintenanceControlGrid.Cancel

        Me.SupplementsBindingSource.CancelEdit()

    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements MPPresenter.ISupplements.ExcelExport, IMaintenanceControlGrid.ExcelExport

        ' The export title ends with the current date in yyyyMMdd form inside parentheses.
        MainForm.ExportReportToExcel(Me.GridView1, String.Format("Data Maintenance - Supplements ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)

    End Sub

    Public Sub PrintGrid() Implements MPPresenter.ISupplements.PrintGrid, IMaintenanceControlGrid.PrintGrid

        ' Shows the preview only when the grid reports printing is available; otherwise the user
        ' gets an explanatory message.
        If Me.MaintenanceGridControl.IsPrintingAvailable Then
            Me.MaintenanceGridControl.ShowPrintPreview()
        Else
            XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown

        ' Marking the key handled keeps the grid from acting on Delete itself after DeleteRecord
        ' has run.
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' True only when the integrity check allows deleting the Supplements record with this key.
    ''' </summary>
    Public Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean Implements ISupplements.CanDeleteRecord

        _mri = New MaintenanceReferentialIntegrity()

        Return _mri.OKToDelete(ApplicationEnums.MaintenanceTables.Supplements, RecordID)

    End Function

    Public Sub DeleteRecord() Implements MPPresenter.ISupplements.DeleteRecord, IMaintenanceControlGrid.DeleteRecord

        Select Case XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
            Case DialogResult.OK

                ' Key and display name come from the focused row, through the columns named by
                ' IDField and FieldName.
                Dim RecordGuid As Guid = CType(Me.GridView1.GetFocusedRowCellValue(Me.GridView1.Columns(IDField)), Guid)
                Dim RecordName As String = Me.GridView1.GetFocusedRowCellDisplayText(Me.GridView1.Columns(FieldName))

                ' A referenced record is never deleted; the host instead lists what refers to it,
                ' using the name so the user can identify it.
                If CanDeleteRecord(RecordGuid) Then

                    Dim row As MPBF.SupplementsDataSet.SupplementsRow = Me.SupplementsList.Supplements.FindBySupplementGUID(RecordGuid)
                    ' Nothing means the key is not in the presenter's Supplements table, so
                    ' nothing is deleted.
                    If Not row Is Nothing Then

                        ' Only the dataset row is changed; it reaches the presenter's Update
                        ' through ApplyChanges.
                        row.Delete()

                    End If

                Else

                    _baseMaintenance.ShowDeletionRelatedRecords(ApplicationEnums.MaintenanceTables.Supplements, RecordGuid, RecordName, False)

                End If

            ' Cancel leaves the data untouched.
            Case DialogResult.Cancel

        End Select

    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            Me.DeleteRecord()
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements MPPresenter.ISupplements.HasChanges, IMaintenanceControlGrid.HasChanges

        ' Commits a pending edit first, so an edit still in progress counts as a change.
        Me.SupplementsBindingSource.EndEdit()

        ' Relies on DataSource holding the dataset assigned by the SupplementsList setter.
        Return DirectCast(Me.SupplementsBindingSource.DataSource, DataSet).HasChanges()

    End Function

    Public Sub ShowRelatedRecords() Implements MPPresenter.ISupplements.ShowRelatedRecords, IMaintenanceControlGrid.ShowRelatedRecords

        ' Placeholders that GetRecord overwrites through its ByRef parameters.
        Dim RecordID As Guid = Guid.Empty
        Dim RecordName As String = String.Empty

        GetRecord(RecordID, RecordName)

        _baseMaintenance.ShowRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.Supplements, RecordID, RecordName, False)

    End Sub

    ''' <summary>
    ''' Returns the focused row's key and display text through ByRef, reading the same columns as
    ''' DeleteRecord.
    ''' </summary>
    Private Sub GetRecord(ByRef RecordID As System.Guid, ByRef RecordName As String)

        With Me.GridView1

            RecordID = CType(.GetFocusedRowCellValue(.Columns(IDField)), Guid)
            RecordName = Me.GridView1.GetFocusedRowCellDisplayText(.Columns(FieldName))

        End With

    End Sub

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements MPPresenter.ISupplements.MaintenanceGrid, IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return Me.GridView1
        End Get
    End Property

    ''' <summary>
    ''' Besides toggling the filter row, every call sets the PowderBlue row colour and the even and
    ''' odd row appearances. It also clears the active filter, so no criteria remain after the row
    ''' is hidden or shown.
    ''' </summary>
    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements MPPresenter.ISupplements.SetAutoFilterRow, IMaintenanceControlGrid.SetAutoFilterRow

        Me.GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        Me.GridView1.Appearance.Row.BackColor = System.Drawing.Color.PowderBlue
        Me.GridView1.Appearance.Row.Options.UseBackColor = True
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.ActiveFilter.Clear()

    End Sub

End Class
