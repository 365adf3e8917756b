' Presents item records for maintenance in a grid bound through ItemsBindingSource to an XPO
' collection held by ItemsPresenter, with lookup editors for accounts and GST codes. The presenter
' pushes collections in through the list properties, and the view reads ItemsList back from the
' presenter when it deletes. Pending grid edits are committed with EndEdit before the presenter
' saves or reports changes. The Delete key and the navigator Remove button share one delete path:
' confirm, check referential integrity, then either delete the object or ask the base maintenance
' object to list the blocking records. The two consultation columns show "N/A" and refuse editing
' on rows not flagged as consultation types.
Imports DevExpress.XtraEditors

Public Class ItemsView


    Implements vellaLix.MPPresenter.IItems
    Implements IMaintenanceControlGrid
    Private _baseMaintenance As MPPresenter.IBaseMaintenance
    Private presenter As MPPresenter.ItemsPresenter
    Private Const IDField As String = "ItemGUID"
    Private Const FieldName As String = "ItemDescription"
    ''' <summary>
    ''' The presenter receives this view before _baseMaintenance is assigned, so anything the
    ''' presenter triggers during its construction cannot use _baseMaintenance yet.
    ''' </summary>
    Public Sub New(ByVal BaseMaintenance As MPPresenter.IBaseMaintenance)
        InitializeComponent()
        ' Wired here rather than through a Handles clause; it sends the navigator's Remove button
        ' into the same confirmed delete path as the Delete key.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick
        vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(MaintenanceGrid)
        presenter = New MPPresenter.ItemsPresenter(Me)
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
#Region "Interface Implementations"
    Public WriteOnly Property AccountList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Account) Implements MPPresenter.IItems.AccountList
        Set(value As DevExpress.Xpo.XPCollection(Of Data.Account))
            ' The lookup stores AccountGUID in the item and shows the abbreviation. The two
            ' Columns lookups by name expect those columns to exist in the editor's column set.
            With ddAccount
                .DataSource = value
                .ValueMember = "AccountGUID"
                .DisplayMember = "AccountAbbreviation"
                .Columns("AccountID").Visible = False
                .Columns("AccountTypeID").Visible = False
            End With
        End Set
    End Property

    Public WriteOnly Property GSTCodeList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.GSTCode) Implements MPPresenter.IItems.GSTCodeList
        Set(value As DevExpress.Xpo.XPCollection(Of Data.GSTCode))
            With ddGSTCode
                .DataSource = value
                .ValueMember = "GSTCodeGUID"
                .DisplayMember = "GSTCode_"
            End With
        End Set
    End Property

    ''' <summary>
    ''' Get returns the presenter's collection, not the binding source's DataSource. DeleteRecord
    ''' therefore looks rows up in the presenter's copy.
    ''' </summary>
    Public Property ItemsList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Items) Implements MPPresenter.IItems.ItemsList
        Get
            Return presenter.ItemsList
        End Get
        Set(value As DevExpress.Xpo.XPCollection(Of Data.Items))
            With ItemsBindingSource
                ' Binding is suspended while the data source is swapped. BestFitColumns runs
                ' afterwards so column widths fit the new rows.
                .SuspendBinding()
                .DataSource = value
                .ResumeBinding()
            End With
            GridView1.BestFitColumns()
        End Set
    End Property
    Public Sub AddNew() Implements MPPresenter.IItems.AddNew, IMaintenanceControlGrid.AddNew
        ItemsBindingSource.AddNew()
    End Sub
    Public Sub ApplyChanges() Implements vellaLix.MPPresenter.IItems.ApplyChanges, IMaintenanceControlGrid.ApplyChanges
        ' Commits the row being edited into the collection first, so presenter.Update also saves
        ' an edit that is still open in a cell.
        ItemsBindingSource.EndEdit()
        presenter.Update()
    End Sub
    Public Sub Cancel() Implements vellaLix.MPPresenter.IItems.Cancel, IMaintenanceControlGrid.Cancel
        ItemsBindingSource.CancelEdit()
    End Sub

    ''' <summary>
    ''' Only for ConsultationTypeColour or DefaultConsultationDuration on rows whose
    ''' IsConsultationType is False: draws a centred "N/A", and Handled stops the grid from drawing
    ''' the real value. ShowingEditor below blocks editing of the same cells.
    ''' </summary>
    Private Sub GridView1_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles GridView1.CustomDrawCell
        If ((e.Column.FieldName = "ConsultationTypeColour") _
            Or (e.Column.FieldName = "DefaultConsultationDuration")) _
            AndAlso CBool(GridView1.GetRowCellValue(e.RowHandle, "IsConsultationType")) = False Then
            e.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
            e.Appearance.Options.UseTextOptions = True
            e.Appearance.DrawString(e.Cache, "N/A", e.Bounds)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same column and flag test as CustomDrawCell, applied to the focused cell. Cancelling keeps
    ''' the user from editing a cell that displays "N/A".
    ''' </summary>
    Private Sub GridView1_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = sender
        If ((view.FocusedColumn.FieldName = "ConsultationTypeColour") _
            Or (view.FocusedColumn.FieldName = "DefaultConsultationDuration")) _
            AndAlso CBool(GridView1.GetRowCellValue(view.FocusedRowHandle, "IsConsultationType")) = False Then
            e.Cancel = True
        End If
    End Sub
    Public Sub ExcelExport(ByVal fileLocation As String) Implements MPPresenter.IItems.ExcelExport, IMaintenanceControlGrid.ExcelExport

        ' The sheet title ends with today's date as eight digits (yyyyMMdd). The export goes
        ' through MainForm, not fileLocation.
        MainForm.ExportReportToExcel(GridView1, (String.Format("Data Maintenance - Items ({0})", Format(Date.Now, "yyyyMMdd"))), Nothing)

    End Sub
    Public Sub PrintGrid() Implements MPPresenter.IItems.PrintGrid, IMaintenanceControlGrid.PrintGrid
        ' Opens the preview only when the control reports printing available; otherwise it shows
        ' an informational message and nothing is printed.
        If Me.MaintenanceGridControl.IsPrintingAvailable Then
            Me.MaintenanceGridControl.ShowPrintPreview()
        Else
            XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region
    Private Sub GridView1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        ' Handled keeps the grid from acting on the Delete key itself once the confirmed delete
        ' path has run.
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

#Region "Delete Record"
    ''' <summary>
    ''' Asks MaintenanceReferentialIntegrity whether the Items record with this GUID may be removed;
    ''' DeleteRecord uses False to show related records instead.
    ''' </summary>
    Public Function CanDeleteRecord(RecordID As System.Guid) As Boolean
        Dim referentialIntegrity = New MPPresenter.MaintenanceReferentialIntegrity
        Return referentialIntegrity.OKToDelete(MPPresenter.ApplicationEnums.MaintenanceTables.Items, RecordID)
    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        Dim result As DialogResult = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
        Select Case result
            Case Windows.Forms.DialogResult.OK
                ' ID and description come from the focused row, so the record deleted is always
                ' the one under the grid's focus.
                Dim RecordID As System.Guid = GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))
                Dim RecordName As String = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
                If CanDeleteRecord(RecordID) Then
                    ' The key is looked up in the presenter's collection; when no object matches,
                    ' nothing is deleted and no message appears.
                    Dim itemToDelete = Me.ItemsList.Lookup(RecordID)
                    If itemToDelete IsNot Nothing Then
                        itemToDelete.Delete()
                    End If
                Else
                    ' RecordName is passed so the related-records display can name the item that
                    ' could not be deleted.
                    _baseMaintenance.ShowDeletionRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.Items, RecordID, RecordName, False)
                End If

            ' Cancel returns; any other dialog result also falls through without action.
            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select

    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        ' Only Remove is intercepted; every other navigator button keeps its default behaviour.
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

#End Region
    Public Function HasChanges() As Boolean Implements vellaLix.MPPresenter.IItems.HasChanges, IMaintenanceControlGrid.HasChanges
        ' Ends the current edit first so an uncommitted cell change counts toward the presenter's
        ' answer.
        ItemsBindingSource.EndEdit()
        Return presenter.HasChanges
    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        ' These defaults are overwritten by GetRecord with the focused row's values.
        Dim RecordID As System.Guid = System.Guid.Empty
        Dim Description As String = String.Empty
        GetRecord(RecordID, Description)
        _baseMaintenance.ShowRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.Items, RecordID, Description, False)
    End Sub

    ''' <summary>
    ''' Shared focused-row read, returning both values through ByRef parameters.
    ''' </summary>
    Private Sub GetRecord(ByRef RecordID As System.Guid, ByRef RecordName As String)
        RecordID = GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub

    Public ReadOnly Property MaintenanceGrid As DevExpress.XtraGrid.Views.Grid.GridView Implements MPPresenter.IItems.MaintenanceGrid, IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

    ''' <summary>
    ''' Besides toggling the filter row, this resets row appearance to PowderBlue with even/odd
    ''' styling enabled. It also clears any active filter, so rows hidden by an earlier filter
    ''' reappear whichever value is passed.
    ''' </summary>
    Public Sub SetAutoFilterRow(ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        GridView1.Appearance.Row.BackColor = Color.PowderBlue
        GridView1.Appearance.Row.Options.UseBackColor = True
        GridView1.OptionsView.EnableAppearanceEvenRow = True
        GridView1.OptionsView.EnableAppearanceOddRow = True
        GridView1.ActiveFilter.Clear()
    End Sub
End Class
