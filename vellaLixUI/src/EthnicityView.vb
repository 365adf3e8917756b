' Maintains ethnicity records in a DevExpress grid by binding an EthnicityDataSet to a binding
' source and routing add, cancel, apply, delete, export and print actions through it. Data reaches
' the grid through the EthnicityList setter, and ApplyChanges commits the pending grid edit to the
' data set before asking the presenter to update. The Delete key and the navigator Remove button
' both lead to DeleteRecord, which asks for confirmation and runs a referential integrity check. A
' row that passes is marked deleted; otherwise the shared base maintenance object shows the
' records that still refer to it.
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.DXErrorProvider
Imports vellaLix.MPPresenter.ApplicationEnums

Public Class EthnicityView
    Implements vellaLix.MPPresenter.IEthnicity, IMaintenanceControlGrid

    ''' <summary>
    ''' Supplied by the host in the constructor and used to show related records, either on request
    ''' or when a delete is blocked.
    ''' </summary>
    Private _baseMaintenance As MPPresenter.IBaseMaintenance
    Private presenter As MPPresenter.EthnicityPresenter
    Dim _parent As BaseMaintenance

    ''' <summary>
    ''' These column names are looked up with Columns(name) to read the focused row's key and
    ''' display text, so they must match the grid's bound columns.
    ''' </summary>
    Const IDField As String = "EthnicityGUID"
    Const FieldName As String = "Ethnicity"

    Public Sub New(ByVal BaseMaintenance As MPPresenter.IBaseMaintenance)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(MaintenanceGrid)

        presenter = New MPPresenter.EthnicityPresenter(Me)
        _baseMaintenance = BaseMaintenance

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

    ''' <summary>
    ''' The getter reads from the presenter, while the setter writes only to the binding source.
    ''' </summary>
    Public Property EthnicityList() As MPBF.EthnicityDataSet Implements MPPresenter.IEthnicity.EthnicityList
        Get
            Return presenter.EthnicityList
        End Get
        Set(ByVal value As MPBF.EthnicityDataSet)
            With Me.EthnicityBindingSource
                ' Binding is suspended while DataSource and DataMember are swapped. The value must
                ' not be Nothing, because its Ethnicity table name is read.
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.Ethnicity.TableName
                .ResumeBinding()
            End With
        End Set
    End Property

    Public Sub AddNew() Implements MPPresenter.IEthnicity.AddNew, IMaintenanceControlGrid.AddNew
        EthnicityBindingSource.AddNew()
    End Sub

    Public Sub ApplyChanges() Implements MPPresenter.IEthnicity.ApplyChanges, IMaintenanceControlGrid.ApplyChanges
        ' EndEdit pushes any cell edit still in progress into the data set first, so
        ' presenter.Update sees it.
        EthnicityBindingSource.EndEdit()
        presenter.Update()
    End Sub

    Public Sub Cancel() Implements MPPresenter.IEthnicity.Cancel, IMaintenanceControlGrid.Cancel
        EthnicityBindingSource.CancelEdit()
    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements MPPresenter.IEthnicity.ExcelExport, IMaintenanceControlGrid.ExcelExport
        ' The export title ends with today's date as year, month and day digits, and fileLocation
        ' is not passed on.
        MainForm.ExportReportToExcel(GridView1, String.Format("Data Maintenance - Ethnicities ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
    End Sub

    Public Sub PrintGrid() Implements MPPresenter.IEthnicity.PrintGrid, IMaintenanceControlGrid.PrintGrid
        ' Shows the print preview only when the grid reports that printing is available; otherwise
        ' it shows a message.
        If MaintenanceGridControl.IsPrintingAvailable Then
            MaintenanceGridControl.ShowPrintPreview()
        Else
            XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        ' Handled is set so that the grid does no default processing of the key after the
        ' confirmation path runs.
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

    Public Function CanDeleteRecord(ByVal RecordID As System.Guid) As Boolean
        Dim refIntegrity As New MPPresenter.MaintenanceReferentialIntegrity()
        Return refIntegrity.OKToDelete(MaintenanceTables.Ethnicity, RecordID)
    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        ' A row is only deleted on OK; pressing Cancel leaves the data set untouched.
        Select Case XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
            Case Windows.Forms.DialogResult.OK
                Dim RecID As Guid = GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))
                Dim RecName As String = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
                ' Row.Delete only marks the row in the data set, so the removal stays pending
                ' until ApplyChanges runs presenter.Update.
                If CanDeleteRecord(RecID) Then
                    Dim dr = Me.EthnicityList.Ethnicity.FindByEthnicityGUID(RecID)
                    If Not dr Is Nothing Then dr.Delete()
                Else
                    _baseMaintenance.ShowDeletionRelatedRecords(MaintenanceTables.Ethnicity, RecID, RecName, False)
                End If
            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select
    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles MaintenanceGridControl.EmbeddedNavigator.ButtonClick
        ' Handled is set so the navigator does not perform its own removal, and Remove must
        ' therefore pass the same confirmation and integrity check as the Delete key.
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements MPPresenter.IEthnicity.HasChanges, IMaintenanceControlGrid.HasChanges
        ' EndEdit runs first so that a row still being edited counts as a change. The cast relies
        ' on the EthnicityList setter having set DataSource to a data set.
        EthnicityBindingSource.EndEdit()
        Return CType(EthnicityBindingSource.DataSource, DataSet).HasChanges()
    End Function

    Public Sub ShowRelatedRecords() Implements MPPresenter.IEthnicity.ShowRelatedRecords, IMaintenanceControlGrid.ShowRelatedRecords
        ' These defaults are overwritten by GetRecord with the focused row's values before the
        ' related records are shown.
        Dim RecID As Guid = System.Guid.Empty
        Dim RecName As String = String.Empty
        GetRecord(RecID, RecName)
        _baseMaintenance.ShowRelatedRecords(MaintenanceTables.Ethnicity, RecID, RecName, False)
    End Sub

    ''' <summary>
    ''' Returns the focused row's key and display name through ByRef arguments.
    ''' </summary>
    Private Sub GetRecord(ByRef RecordID As System.Guid, ByRef RecordName As String)
        RecordID = GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements MPPresenter.IEthnicity.MaintenanceGrid, IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

    Public Sub SetAutoFilterRow(ShowAutoFilterRow As Boolean) Implements MPPresenter.IEthnicity.SetAutoFilterRow, IMaintenanceControlGrid.SetAutoFilterRow
        ' Besides toggling the filter row, this applies the row colours and clears any active
        ' filter, so a filter entered earlier stops hiding rows.
        GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        GridView1.Appearance.Row.BackColor = Color.PowderBlue
        GridView1.Appearance.Row.Options.UseBackColor = True
        GridView1.OptionsView.EnableAppearanceEvenRow = True
        GridView1.OptionsView.EnableAppearanceOddRow = True
        GridView1.ActiveFilter.Clear()
    End Sub

End Class
