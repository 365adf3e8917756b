' Shows phone types in an editable grid and passes saves to a presenter that is given this view as
' its IPhoneTypes. The PhoneTypesList setter binds a dataset to the grid's binding source, and the
' getter reads the presenter's copy. ApplyChanges and HasChanges both commit the open edit before
' touching the data. The Delete key and the navigator's Remove button both lead to DeleteRecord,
' which asks for confirmation and checks referential integrity. If the check passes, the row is
' marked deleted; if not, the host maintenance screen lists the records that block it.
Imports vellaLix.MPPresenter
Imports vellaLix.MPPresenter.ApplicationEnums
Imports vellaLix.UI.BaseMaintenance
Imports DevExpress.XtraEditors

Public Class PhoneTypesView : Implements IPhoneTypes
    Implements IMaintenanceControlGrid

    ''' <summary>
    ''' Host screen, used to show the related records of the focused row.
    ''' </summary>
    Private _baseMaintenance As IBaseMaintenance
    Private presenter As PhoneTypesPresenter

    ''' <summary>
    ''' These column names must match the grid's columns, since they are used to read the focused
    ''' row's key and display name.
    ''' </summary>
    Private Const IDField As String = "PhoneTypeGUID"
    Private Const FieldName As String = "PhoneType"

#Region " Constructors "

    Public Sub New(ByVal BaseMaintenance As IBaseMaintenance)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ShowFindPanelAndDisableFilters(MaintenanceGrid)

        presenter = New PhoneTypesPresenter(Me)
        _baseMaintenance = BaseMaintenance

        ' Sets the tooltip text on each embedded navigator button.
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


#Region " IPhoneTypes "

    ''' <summary>
    ''' Reading returns the presenter's dataset, while writing rebinds the grid, so the two agree
    ''' only if the presenter passes in its own list.
    ''' </summary>
    Public Property PhoneTypesList() As MPBF.PhoneTypeDataSet Implements IPhoneTypes.PhoneTypesList
        Get
            Return presenter.PhoneTypeList
        End Get
        Set(ByVal value As MPBF.PhoneTypeDataSet)
            With PhoneTypeBindingSource
                ' Binding is suspended while both DataSource and DataMember change, so the grid
                ' never binds a new source with an old member.
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.PhoneType.TableName
                .ResumeBinding()
            End With
        End Set
    End Property

    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew
        PhoneTypeBindingSource.AddNew()
    End Sub

    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges
        ' EndEdit pushes the cell being edited into the row first, so presenter.Update sees it.
        PhoneTypeBindingSource.EndEdit()
        presenter.Update()
    End Sub

    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel
        PhoneTypeBindingSource.CancelEdit()
    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport

        ' The export title ends with today's date in yyyyMMdd form.
        MainForm.ExportReportToExcel(Me.GridView1, String.Format("Data Maintenance - Phone Types ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
    End Sub

    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        If MaintenanceGridControl.IsPrintingAvailable Then
            MaintenanceGridControl.ShowPrintPreview()
        Else
            XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region

    Private Sub GridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            ' Marking the key handled stops the grid's own delete, so every delete goes through
            ' the confirmation.
            e.Handled = True
        End If
    End Sub

    Public Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
        Dim refInt As MaintenanceReferentialIntegrity = New MaintenanceReferentialIntegrity

        ' Assigning to the function name sets the return value.
        CanDeleteRecord = refInt.OKToDelete(MaintenanceTables.PhoneTypes, RecordID)
    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        Dim response As DialogResult = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)

        Select Case response
            Case DialogResult.OK
                Dim RecordID As Guid = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
                Dim RecordName As String = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))

                If (CanDeleteRecord(RecordID)) Then
                    Dim r As MPBF.PhoneTypeDataSet.PhoneTypeRow
                    ' FindByPhoneTypeGUID returns Nothing for an unknown key, and then nothing is
                    ' deleted; otherwise Delete only marks the row, which stays as a pending
                    ' change.
                    r = PhoneTypesList.PhoneType.FindByPhoneTypeGUID(RecordID)
                    If Not IsNothing(r) Then
                        r.Delete()
                    End If
                Else
                    _baseMaintenance.ShowDeletionRelatedRecords(MaintenanceTables.PhoneTypes, RecordID, RecordName, False)
                End If

            ' Cancel leaves the data unchanged.
            Case DialogResult.Cancel
        End Select
    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles MaintenanceGridControl.EmbeddedNavigator.ButtonClick
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            ' Handling the Remove click stops the navigator from removing the row without a
            ' confirmation or a check.
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        ' Ends the open edit first so an unsaved cell change counts; the cast expects the DataSet
        ' assigned by the PhoneTypesList setter.
        PhoneTypeBindingSource.EndEdit()
        Return CType(PhoneTypeBindingSource.DataSource, DataSet).HasChanges()
    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        ' Placeholders that GetRecord overwrites through its ByRef parameters.
        Dim RecordID As Guid = Guid.Empty
        Dim RecordName As String = String.Empty

        GetRecord(RecordID, RecordName)
        _baseMaintenance.ShowRelatedRecords(MaintenanceTables.PhoneTypes, RecordID, RecordName, False)
    End Sub

    ''' <summary>
    ''' Returns the focused row's key and display text through ByRef parameters.
    ''' </summary>
    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)
        RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            MaintenanceGrid = GridView1
        End Get
    End Property

    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        ' The colour settings below and the filter reset run whatever the flag's value.
        GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow

        GridView1.Appearance.Row.BackColor = Color.PowderBlue
        GridView1.Appearance.Row.Options.UseBackColor = True

        GridView1.OptionsView.EnableAppearanceEvenRow = True

        GridView1.OptionsView.EnableAppearanceOddRow = True

        ' Clears any active filter, so toggling the filter row does not leave rows hidden by an
        ' earlier filter.
        GridView1.ActiveFilter.Clear()
    End Sub
End Class
