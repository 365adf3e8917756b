' A maintenance screen for GST code records, shown in a DevExpress grid bound to an XPO collection
' that is handed in through the GSTCodeList setter. The constructor creates a GSTCodePresenter
' with this view, so the presenter works with it through IGSTCode. The host maintenance form works
' with it through IMaintenanceControlGrid. Both the Delete key and the navigator's Remove button
' go through DeleteRecord, which confirms and checks referential integrity before giving the
' current bound object to the presenter. Saving and change tracking are left to the presenter's
' Update and HasChanges.
Imports DevExpress.XtraGrid.Columns

Public Class GSTCodeView

    Implements vellaLix.MPPresenter.IGSTCode, IMaintenanceControlGrid

    ''' <summary>
    ''' Host maintenance object, used to list a record's related records, either on request or when
    ''' a deletion is refused.
    ''' </summary>
    Private _baseMaintenance As vellaLix.MPPresenter.IBaseMaintenance
    Private presenter As MPPresenter.GSTCodePresenter
    Private _parent As BaseMaintenance
    Private _editedList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.GSTCode)
    ''' <summary>
    ''' These must match the field names of the grid's columns, since the focused row's ID and name
    ''' are read through GridView1.Columns by these names.
    ''' </summary>
    Private Const IDField As String = "GSTCodeGUID"
    Private Const FieldName As String = "GSTCode_"

    Public Sub New(ByVal BaseMaintenance As MPPresenter.IBaseMaintenance)

        ' This call is required by the designer.
        InitializeComponent()
        ' Wired by hand so that the navigator's Remove button runs DeleteRecord with its
        ' confirmation instead of the grid's own row removal.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick

        ' Add any initialization after the InitializeComponent() call.
        Call vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(MaintenanceGrid)

        ' The presenter gets this view as its IGSTCode.
        presenter = New MPPresenter.GSTCodePresenter(Me)
        _baseMaintenance = BaseMaintenance

        ' Setup all tooltip hints for the grid's embedded navigator.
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

    Property GSTCodeList() As DevExpress.Xpo.XPCollection(Of vellaLix.Data.GSTCode) Implements vellaLix.MPPresenter.IGSTCode.GSTCodeList
        Get
            Return _editedList
        End Get
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of vellaLix.Data.GSTCode))
            ' Keeps the collection for the getter and rebinds the grid to it. Clearing DataMember
            ' makes the grid bind to the collection itself, and BestFitColumns then sizes the
            ' columns to the new rows.
            _editedList = value
            With MaintenanceGridControl
                .DataMember = ""
                .DataSource = _editedList
            End With
            GridView1.BestFitColumns()
        End Set
    End Property

    ''' <summary>
    ''' Left empty, so AddNew does nothing when called through either interface; Cancel below is the
    ''' same.
    ''' </summary>
    Public Sub AddNew() Implements MPPresenter.IGSTCode.AddNew, IMaintenanceControlGrid.AddNew

    End Sub

    Public Sub ApplyChanges() Implements MPPresenter.IGSTCode.ApplyChanges, IMaintenanceControlGrid.ApplyChanges
        presenter.Update()
    End Sub

    Public Sub Cancel() Implements MPPresenter.IGSTCode.Cancel, IMaintenanceControlGrid.Cancel

    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        ' The export title ends with the current date in yyyyMMdd form.
        MainForm.ExportReportToExcel(GridView1, String.Format("Data Maintenance - GST Codes ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
    End Sub

    Public Sub PrintGrid() Implements MPPresenter.IGSTCode.PrintGrid, IMaintenanceControlGrid.PrintGrid
        ' Shows the preview only when the grid reports that printing is available; otherwise the
        ' user gets an information message and nothing is printed.
        If MaintenanceGridControl.IsPrintingAvailable Then
            MaintenanceGridControl.ShowPrintPreview()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            ' Marking the key as handled stops the grid from acting on Delete itself, so rows only
            ' leave through the confirmed path.
            e.Handled = True
        End If
    End Sub

    Public Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
        Dim mRefInt As New MPPresenter.MaintenanceReferentialIntegrity
        ' True means the helper found nothing blocking removal of this GUID from the GST codes
        ' table.
        Return mRefInt.OKToDelete(MPPresenter.ApplicationEnums.MaintenanceTables.GSTCodes, RecordID)
    End Function

    Public Sub DeleteRecord() Implements MPPresenter.IGSTCode.DeleteRecord, IMaintenanceControlGrid.DeleteRecord
        Dim mResult As System.Windows.Forms.DialogResult
        Dim mRecordID As Guid
        Dim mRecordName As String
        mResult = DevExpress.XtraEditors.XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)

        Select Case mResult
            Case Windows.Forms.DialogResult.OK
                ' The ID and name come from the focused row's cells; the name is only passed on
                ' when the deletion is refused.
                mRecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
                mRecordName = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(FieldName)), String)
                If CanDeleteRecord(mRecordID) Then
                    Dim mGrid As DevExpress.XtraGrid.GridControl = GridView1.GridControl
                    ' The object to delete is taken from the binding position of the focused
                    ' view's data source, not looked up by the ID read above.
                    Dim mBindingManager As BindingManagerBase = mGrid.BindingContext.Item(mGrid.FocusedView.DataSource)
                    Dim mSelectedRecord As Data.GSTCode
                    mSelectedRecord = mBindingManager.Current
                    ' With no current item nothing is deleted and no message is shown.
                    If Not IsNothing(mSelectedRecord) Then
                        presenter.Delete(mSelectedRecord)
                    End If
                Else
                    _baseMaintenance.ShowDeletionRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.GSTCodes, mRecordID, mRecordName, False)
                    Exit Sub
                End If
            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select

    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)

        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            ' Handled stops the navigator's built-in removal, so Remove behaves exactly like the
            ' Delete key.
            e.Handled = True
        End If

    End Sub

    Public Function HasChanges() As Boolean Implements MPPresenter.IGSTCode.HasChanges, IMaintenanceControlGrid.HasChanges
        Return presenter.HasChanges
    End Function

    Public Sub ShowRelatedRecords() Implements MPPresenter.IGSTCode.ShowRelatedRecords, IMaintenanceControlGrid.ShowRelatedRecords
        ' These defaults are overwritten by GetRecord from the focused row.
        Dim mRecordID As Guid = Guid.Empty
        Dim mRecordName As String = String.Empty
        GetRecord(mRecordID, mRecordName)
        _baseMaintenance.ShowRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.GSTCodes, mRecordID, mRecordName, False)
    End Sub

    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)
        RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
        ' The name is taken as display text here, while DeleteRecord casts the raw cell value.
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub

    ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

    Public Sub SetAutoFilterRow(ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        ' Besides the filter row, every call sets a PowderBlue row background and turns on even
        ' and odd row appearances.
        GridView1.Appearance.Row.BackColor = Color.PowderBlue
        GridView1.Appearance.Row.Options.UseBackColor = True

        GridView1.OptionsView.EnableAppearanceEvenRow = True
        GridView1.OptionsView.EnableAppearanceOddRow = True

        ' Clears any active filter whatever the flag is, so each call resets the grid's filtering.
        GridView1.ActiveFilter.Clear()
    End Sub

End Class
