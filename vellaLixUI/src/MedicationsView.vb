' Provides an editable grid for maintaining the Medications table, with a MedicationsPresenter
' supplying and saving the data and a binding source linking its dataset to the grid. Edits stay
' in the dataset until ApplyChanges commits the current edit and calls the presenter's Update. The
' Delete key, the navigator's Remove button and the DeleteRecord interface call all go through one
' delete path. That path asks for confirmation and checks referential integrity. It then either
' marks the row deleted or asks the IBaseMaintenance host to list the records that block the
' delete.
Imports vellaLix.MPBF
Imports vellaLix.MPSync
Imports vellaLix.MPPresenter
Imports vellaLix.MPPresenter.ApplicationEnums

Public Class MedicationsView
    Implements IMedications, IMaintenanceControlGrid

#Region " Variables "

    ''' <summary>
    ''' Host supplied to the constructor, used to show related or blocking records for a medication.
    ''' </summary>
    Private _baseMaintenance As IBaseMaintenance
    Private presenter As MedicationsPresenter

    ''' <summary>
    ''' Column names looked up in GridView1 to read the focused row's key and display text.
    ''' </summary>
    Private Const IDField As String = "MedicationGUID"
    Private Const FieldName As String = "Medication"

#End Region
#Region " Constructor "

    Public Sub New(ByVal BaseMaintenance As IBaseMaintenance)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Wired by hand rather than with Handles so the navigator's Remove button is sent to
        ' DeleteRecord and its confirmation.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick

        ' Add any initialization after the InitializeComponent() call.
        vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)

        ' The presenter receives this view before the host is stored.
        presenter = New MedicationsPresenter(Me)

        _baseMaintenance = BaseMaintenance

        'Set NavigationButton Hints
        With MaintenanceGridControl.EmbeddedNavigator.Buttons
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
#Region " IMaintenanceControlGrid Implementations "

    Public Property MedicationsList() As MedicationsDataSet Implements IMedications.MedicationsList
        Get
            ' Reads the dataset back from the presenter, not from the binding source.
            Return presenter.MedicationsList
        End Get
        Set(ByVal value As MedicationsDataSet)
            With Me.MedicationsBindingSource
                ' Binding is suspended while DataSource and DataMember change together, so the
                ' grid never binds to a half-set source; a Nothing value fails on
                ' value.Medications.
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.Medications.TableName
                .ResumeBinding()
            End With
        End Set
    End Property

    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew
        MedicationsBindingSource.AddNew()
    End Sub

    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges
        ' Commits any cell still being edited into its row, so Update sees it.
        MedicationsBindingSource.EndEdit()
        presenter.Update()
    End Sub

    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel
        MedicationsBindingSource.CancelEdit()
    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        ' The title ends with the current date as year, month and day digits; fileLocation is not
        ' used.
        MainForm.ExportReportToExcel(Me.GridView1, String.Format("Data Maintenance - Medications ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
    End Sub

    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        If Me.MaintenanceGridControl.IsPrintingAvailable Then
            Me.MaintenanceGridControl.ShowPrintPreview()
        Else
            Dim msg As String = "Unable to print list - Please check that a printer is installed and turned on"
            DevExpress.XtraEditors.XtraMessageBox.Show(msg, "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            ' Marking the key handled keeps the grid from applying its own Delete behaviour after
            ' DeleteRecord.
            e.Handled = True
        End If
    End Sub

    Public Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
        Dim verifier As New MaintenanceReferentialIntegrity()
        ' Asks MaintenanceReferentialIntegrity whether other tables still reference this
        ' medication.
        Return verifier.OKToDelete(MaintenanceTables.Medications, RecordID)
    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
        Select Case dr
            Case Windows.Forms.DialogResult.OK

                ' With no focused row the cell value is Nothing, which CType turns into
                ' Guid.Empty.
                Dim RecordID As Guid = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
                Dim RecordName As String = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
                If CanDeleteRecord(RecordID) Then
                    Dim row As MedicationsDataSet.MedicationsRow = MedicationsList.Medications.FindByMedicationGUID(RecordID)
                    ' Delete only marks the row in the dataset; nothing is saved until
                    ' ApplyChanges runs.
                    If row IsNot Nothing Then row.Delete()
                Else
                    ' When references remain, the row is kept and the host shows the records that
                    ' refer to it.
                    _baseMaintenance.ShowDeletionRelatedRecords(MaintenanceTables.Medications, RecordID, RecordName, False)
                End If

            Case Windows.Forms.DialogResult.Cancel
                Exit Sub

        End Select
    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            ' Handled stops the navigator from removing the row itself and skipping the
            ' confirmation.
            e.Handled = True
        End If
    End Sub

#End Region
#Region " Public Methods "

    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        ' Ends any pending edit first, so a value still being typed counts as a change;
        ' MedicationsList must already be set for the DataSet cast to work.
        MedicationsBindingSource.EndEdit()
        With CType(MedicationsBindingSource.DataSource, DataSet)
            Return .HasChanges
        End With
    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        Dim RecordID As Guid = Guid.Empty
        Dim RecordName As String = String.Empty
        ' GetRecord fills both ByRef values from the focused row.
        GetRecord(RecordID, RecordName)
        _baseMaintenance.ShowRelatedRecords(MaintenanceTables.Medications, RecordID, RecordName, False)
    End Sub

    Private Overloads Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)
        RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
        RecordName = Me.GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub

#End Region
#Region " Properties "

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return Me.GridView1
        End Get
    End Property

#End Region

#Region " IMedications Implementations "

    ''' <summary>
    ''' Showing or hiding the filter row also sets the row colours and clears any active filter, so
    ''' filter text already entered is dropped.
    ''' </summary>
    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow

        With GridView1
            .OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
            .Appearance.Row.BackColor = Color.PowderBlue
            .Appearance.Row.Options.UseBackColor = True
            .OptionsView.EnableAppearanceEvenRow = True
            .OptionsView.EnableAppearanceOddRow = True
            .ActiveFilter.Clear()
        End With

    End Sub

#End Region

End Class
