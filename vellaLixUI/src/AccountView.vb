' Provides a grid maintenance screen for Account records, serving as the view for an account
' presenter and as a generic maintenance grid for a host screen. The constructor creates the
' presenter with this view, and the AccountList setter binds a supplied collection to the grid.
' Edits and deletions are held in the presenter's session: ApplyChanges pushes the grid's pending
' edit before the presenter's Update, and HasChanges counts the session's pending saves and
' deletes. The Delete key and the navigator's Remove button both go through DeleteRecord, which
' either deletes through the session or has the host show the records that block deletion.
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering

Public Class AccountView
    Implements MPPresenter.IAccount, IMaintenanceControlGrid
    ''' <summary>
    ''' Host maintenance object, used to show the records related to the focused account or the
    ''' records that block its deletion.
    ''' </summary>
    Private _baseMaintenance As MPPresenter.IBaseMaintenance
    Private presenter As MPPresenter.AccountPresenter
    ''' <summary>
    ''' Field names used to read the focused row's ID and description; they must match column field
    ''' names in GridView1, or the Columns lookups find nothing.
    ''' </summary>
    Private Const IDField As String = "AccountGUID"
    Private Const FieldName As String = "AccountDescription"

    Public Sub New(ByVal BaseMaintenance As MPPresenter.IBaseMaintenance)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Routes the navigator's Remove button through the same confirmation and integrity check
        ' as the Delete key.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick
        ' Add any initialization after the InitializeComponent() call.
        UI.BaseMaintenance.ShowFindPanelAndDisableFilters(MaintenanceGrid)
        presenter = New MPPresenter.AccountPresenter(Me)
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

#Region "IAccount Members"

    Public Property AccountList() As DevExpress.Xpo.XPCollection(Of Data.Account) Implements MPPresenter.IAccount.AccountList
        Get
            ' Get and Set are not symmetric: setting binds the grid, while getting returns the
            ' presenter's collection, not the grid's DataSource.
            Return presenter.AccountList
        End Get
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of Data.Account))
            MaintenanceGridControl.DataSource = value
            ' Resizes the columns to fit the newly bound rows.
            GridView1.BestFitColumns()
        End Set
    End Property

    Public Sub AddNew() Implements MPPresenter.IAccount.AddNew, IMaintenanceControlGrid.AddNew
        GridView1.AddNewRow()
    End Sub

    Public Sub ApplyChanges() Implements MPPresenter.IAccount.ApplyChanges, IMaintenanceControlGrid.ApplyChanges
        ' Commits any pending edit on the grid before the presenter saves.
        GridView1.CloseEditor()
        ' The order matters: the editor's value goes into the row first, then the row goes into
        ' the data source, so the presenter's Update sees the last typed cell.
        GridView1.UpdateCurrentRow()
        presenter.Update()
    End Sub

    Public Sub Cancel() Implements MPPresenter.IAccount.Cancel, IMaintenanceControlGrid.Cancel
        ' Cancels only the binding source's current edit; objects already pending in the session
        ' are left as they are.
        AccountBindingSource.CancelEdit()
    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements MPPresenter.IAccount.ExcelExport, IMaintenanceControlGrid.ExcelExport
        ' The export title ends with today's date as eight digits, year then month then day.
        MainForm.ExportReportToExcel(GridView1, String.Format("Data Maintenance - Accounts ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
    End Sub

    Public Sub PrintGrid() Implements MPPresenter.IAccount.PrintGrid, IMaintenanceControlGrid.PrintGrid
        ' When no printer is available, a message is shown and no preview opens.
        If MaintenanceGridControl.IsPrintingAvailable Then
            MaintenanceGridControl.ShowPrintPreview()
        Else
            XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Delete
                DeleteRecord()
                ' Marking the key as handled keeps the grid from acting on Delete itself.
                e.Handled = True
        End Select
    End Sub

    Public Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean Implements MPPresenter.IAccount.CanDeleteRecord
        Dim integrity As New MPPresenter.MaintenanceReferentialIntegrity
        Return integrity.OKToDelete(MPPresenter.ApplicationEnums.MaintenanceTables.Accounts, RecordID)
    End Function

    Public Sub DeleteRecord() Implements MPPresenter.IAccount.DeleteRecord, IMaintenanceControlGrid.DeleteRecord
        Select Case XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
            Case Windows.Forms.DialogResult.OK
                ' The cast expects the focused row to hold a Guid in the ID column.
                Dim ID As Guid = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
                Dim nme As String = String.Empty
                ' The name stays empty when the cell is Nothing; it is only used in the
                ' blocked-deletion display.
                If GridView1.GetFocusedRowCellValue(GridView1.Columns(FieldName)) Is Nothing Then
                Else
                    nme = GridView1.GetFocusedRowCellValue(GridView1.Columns(FieldName)).ToString
                End If
                If CanDeleteRecord(ID) Then
                    ' Finds the account by GUID in the presenter's session; if none is found,
                    ' nothing is deleted, and a deleted object then counts as pending in
                    ' HasChanges.
                    Dim obj As Data.Account = presenter.PSession.FindObject(Of Data.Account)(CriteriaOperator.Parse("AccountGUID = ?", ID))
                    If obj IsNot Nothing Then presenter.PSession.Delete(obj)
                Else
                    _baseMaintenance.ShowDeletionRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.Accounts, ID, nme, False)
                End If
            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select
    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            ' Suppresses the navigator's own row removal, so only DeleteRecord removes rows.
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements MPPresenter.IAccount.HasChanges, IMaintenanceControlGrid.HasChanges
        ' Without a session there is nothing pending, so the result is False.
        If IsNothing(presenter.PSession) Then
            Return False
        Else
            ' Closing the editor first lets an in-progress cell edit count as a change.
            GridView1.CloseEditor()
            ' True as soon as at least one object waits to be saved or deleted.
            Return presenter.PSession.GetObjectsToSave.Count > 0 OrElse presenter.PSession.GetObjectsToDelete.Count > 0
        End If
    End Function

    Public Sub ShowRelatedRecords() Implements MPPresenter.IAccount.ShowRelatedRecords, IMaintenanceControlGrid.ShowRelatedRecords
        Dim ID As Guid = Guid.Empty
        Dim Name As String = String.Empty
        GetRecord(ID, Name)
        _baseMaintenance.ShowRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.Accounts, ID, Name, False)
    End Sub

    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)
        RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
        ' Uses display text rather than the raw value, so the name shown by the host matches the
        ' grid.
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

#End Region

#Region "IBaseAutoFilterRow Members"

    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        ' Whether the filter row is shown or hidden, rows get a PowderBlue background, and any
        ' active filter is cleared.
        GridView1.Appearance.Row.BackColor = System.Drawing.Color.PowderBlue
        GridView1.Appearance.Row.Options.UseBackColor = True
        GridView1.OptionsView.EnableAppearanceEvenRow = True
        GridView1.OptionsView.EnableAppearanceOddRow = True
        GridView1.ActiveFilter.Clear()
    End Sub

#End Region

End Class
