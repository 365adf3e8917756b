' Provides a maintenance screen for a list of medical conditions: a DevExpress grid bound through
' MedicalConditionsBindingSource to a MedicalConditionsDataSet. The presenter is created with this
' view, and the list property's getter reads the presenter's dataset while its setter rebinds the
' grid to a given one. Edits stay in the dataset until ApplyChanges commits the current edit and
' calls presenter.Update. The Delete key and the navigator's Remove button both go through
' DeleteRecord: confirm, check references, then mark the row deleted or ask the parent to show the
' blocking records.
Imports vellaLix.MPPresenter

''' <summary>
''' Implement IMedicalConditions interface for Medical Conditions List
''' </summary>
Public Class MedicalConditionsView
    Implements MPPresenter.IMedicalConditions
    Implements IMaintenanceControlGrid

    ''' <summary>
    ''' Holds a reference to the base maintenance interface passed by the parent
    ''' </summary>
    Private _baseMaintenance As MPPresenter.IBaseMaintenance

    ''' <summary>
    ''' Presenter for IMedicalConditions interaction with the businesslayer
    ''' </summary>
    Dim presenter As MedicalConditionsPresenter

    ''' <summary>
    ''' Grid column field names used to read the focused row's key and display text; they must match
    ''' the GridView1 columns, or the lookups find no column.
    ''' </summary>
    Private Const IDField As String = "MedicalConditionGUID"
    Private Const FieldName As String = "MedicalConditionDescription"

    ''' <summary>
    ''' Constructor, instantiate the presenter that supplies the medical conditions list
    ''' for the view to display for editing, add new and deleting
    ''' </summary>
    Public Sub New(ByVal BaseMaintenance As MPPresenter.IBaseMaintenance)
        InitializeComponent()

        'show find panel and disable filters
        vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)

        'Instantiate the presenter
        presenter = New MedicalConditionsPresenter(Me)
        ' Kept for DeleteRecord and ShowRelatedRecords, which hand related-record display back to
        ' the parent.
        _baseMaintenance = BaseMaintenance
        ' add tooltips to grid control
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

    ''' <summary>
    ''' The getter and setter differ: the getter returns the presenter's dataset, which DeleteRecord
    ''' searches for rows, while the setter binds the given dataset to the grid.
    ''' </summary>
    Public Property MedicalConditionsList() As MPBF.MedicalConditionsDataSet Implements MPPresenter.IMedicalConditions.MedicalConditionsList
        Get
            Return presenter.MedicalConditionsList
        End Get
        Set(value As MPBF.MedicalConditionsDataSet)
            With Me.MedicalConditionsBindingSource
                ' Binding is suspended so the grid does not refresh between the DataSource and
                ' DataMember assignments, when the member could still name a table of the old
                ' source.
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.MedicalConditions.TableName
                .ResumeBinding()
            End With
        End Set
    End Property

    ''' <summary>
    ''' Add record
    ''' </summary>
    Public Sub AddNew() Implements MPPresenter.IMedicalConditions.AddNew, IMaintenanceControlGrid.AddNew
        ' The new row is pending in the binding source and can still be dropped by Cancel until it
        ' is committed by EndEdit.
        MedicalConditionsBindingSource.AddNew()

    End Sub


    Public Sub ApplyChanges() Implements MPPresenter.IMedicalConditions.ApplyChanges, IMaintenanceControlGrid.ApplyChanges
        ' EndEdit pushes the grid's in-progress row into the DataTable first, otherwise the last
        ' edited row would not be seen by presenter.Update.
        Me.MedicalConditionsBindingSource.EndEdit()
        'update the changes
        presenter.Update()

    End Sub

    ''' <summary>
    ''' Cancel the AddNew
    ''' </summary>
    Public Sub Cancel() Implements MPPresenter.IMedicalConditions.Cancel, IMaintenanceControlGrid.Cancel
        ' Discards the current item's pending edit, which removes a row added by AddNew that was
        ' never committed.
        MedicalConditionsBindingSource.CancelEdit()

    End Sub

    ''' <summary>
    ''' Export grid to Excel
    ''' </summary>
    Public Sub ExcelExport(ByVal fileLocation As String) Implements MPPresenter.IMedicalConditions.ExcelExport, IMaintenanceControlGrid.ExcelExport
        ' The export title carries today's date in yyyyMMdd form.
        MainForm.ExportReportToExcel(Me.GridView1, String.Format("Data Maintenance - Medication Conditions ({0})",
                    Format(Now(), "yyyyMMdd")), Nothing)
    End Sub

    Public Sub PrintGrid() Implements MPPresenter.IMedicalConditions.PrintGrid, IMaintenanceControlGrid.PrintGrid
        ' Shows a preview only when the grid reports printing is possible; otherwise the user gets
        ' a message instead.
        If Me.MaintenanceGridControl.IsPrintingAvailable Then
            Me.MaintenanceGridControl.ShowPrintPreview()
        Else
            'Warn that printing is unavailable.
            DevExpress.XtraEditors.XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", _
                "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        ' Marking the key handled keeps the grid from removing the row itself, so every Delete
        ' goes through confirmation and the reference check.
        If e.KeyCode = Windows.Forms.Keys.Delete Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' return true if record can be deleted
    ''' </summary>
    Public Function CanDeleteRecord(RecordID As Guid) As Boolean Implements MPPresenter.IMedicalConditions.CanDeleteRecord
        ' OKToDelete reports whether this medical condition's ID may be deleted from the
        ' MedicalConditions maintenance table.
        Dim refIntegrity As MaintenanceReferentialIntegrity = New MaintenanceReferentialIntegrity
        Return refIntegrity.OKToDelete(MPPresenter.ApplicationEnums.MaintenanceTables.MedicalConditions, RecordID)
    End Function

    Public Sub DeleteRecord() Implements MPPresenter.IMedicalConditions.DeleteRecord, IMaintenanceControlGrid.DeleteRecord
        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
        Select Case result
            Case Windows.Forms.DialogResult.OK
                Dim RecordID As Guid
                ' Key and display text come from the focused row; the display text is only used if
                ' deletion is blocked.
                RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
                Dim RecordName As String
                RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))

                If CanDeleteRecord(RecordID) Then
                    Dim row As MPBF.MedicalConditionsDataSet.MedicalConditionsRow
                    row = MedicalConditionsList.MedicalConditions.FindByMedicalConditionGUID(RecordID)
                    ' Delete only marks the row in the dataset; nothing is saved until
                    ' ApplyChanges. A key not found in the presenter's dataset leaves everything
                    ' unchanged.
                    If row IsNot Nothing Then row.Delete()

                Else
                    ' When the record is referenced elsewhere, nothing is deleted and the parent
                    ' lists the related records by ID and name.
                    _baseMaintenance.ShowDeletionRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.MedicalConditions, RecordID, RecordName, False)

                End If

            ' With OKCancel buttons these are the only two results, so Cancel simply leaves the
            ' row untouched.
            Case Windows.Forms.DialogResult.Cancel
                Return
        End Select

    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles MaintenanceGridControl.EmbeddedNavigator.ButtonClick
        ' Handling the Remove click stops the navigator's own delete and routes it through the
        ' same confirmed path as the Delete key.
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements MPPresenter.IMedicalConditions.HasChanges, IMaintenanceControlGrid.HasChanges
        ' Ending the edit first makes an unfinished cell edit count as a change. The cast expects
        ' the DataSource to be the dataset set by MedicalConditionsList.
        Me.MedicalConditionsBindingSource.EndEdit()
        Return CType(Me.MedicalConditionsBindingSource.DataSource, System.Data.DataSet).HasChanges
    End Function

    Public Sub ShowRelatedRecords() Implements MPPresenter.IMedicalConditions.ShowRelatedRecords, IMaintenanceControlGrid.ShowRelatedRecords
        ' These starting values are always overwritten by GetRecord.
        Dim RecordID As Guid = Guid.Empty
        Dim RecordName As String = String.Empty
        GetRecord(RecordID, RecordName)
        _baseMaintenance.ShowRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.MedicalConditions, RecordID, RecordName, False)
    End Sub

    ''' <summary>
    ''' Returns the focused row's key and display text through the ByRef parameters.
    ''' </summary>
    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)

        RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))

    End Sub

    ''' <summary>
    ''' Used by the constructor to show the find panel and disable filters.
    ''' </summary>
    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

    ''' <summary>
    ''' Set autofilter row visibility
    ''' </summary>
    ''' <param name="ShowAutoFilterRow"></param>
    Public Sub SetAutoFilterRow(ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        ' Besides toggling the filter row, each call restyles rows with a PowderBlue background
        ' and clears the active filter, so hiding the row also removes any filter typed into it.
        Me.GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        Me.GridView1.Appearance.Row.BackColor = System.Drawing.Color.PowderBlue
        Me.GridView1.Appearance.Row.Options.UseBackColor = True
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.ActiveFilter.Clear()

    End Sub

End Class
