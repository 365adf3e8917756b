' A user control for maintaining custom list items in a DevExpress grid, serving as the view for a
' CustomListItemPresenter. The constructor creates the presenter with this control as its view.
' The presenter feeds data in through the CustomListList and CustomListItemList setters, which
' bind the collections to ddCustomList and to the grid. Saving and change checks go back to the
' presenter through ApplyChanges and HasChanges. Deletes pass a confirmation prompt and a
' referential-integrity check before the presenter removes the record, and the host screen given
' as IBaseMaintenance shows related records.
Imports vellaLix.MPPresenter.ApplicationEnums
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo

Imports vellaLix.MPPresenter
Imports vellaLix.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Public Class CustomListItemView : Inherits XtraUserControl : Implements ICustomListItem, IMaintenanceControlGrid

	Private _baseMaintenance As IBaseMaintenance

	Private presenter As CustomListItemPresenter

	Private _editedList As XPCollection(Of CustomListItem)

	''' <summary>
	''' Grid column names used to read the focused row's key and display name in DeleteRecord and
	''' GetRecord; they must match the grid's column names or those lookups find no column.
	''' </summary>
	Private Const IDField As String = "CustomListItemGUID", FieldName As String = "ItemName"

	Sub New(ByVal BaseMaintenance As IBaseMaintenance)
		InitializeComponent()

		vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)

		' _baseMaintenance is only assigned after this line, so nothing the presenter triggers
		' while it is being constructed can reach the host screen yet.
		presenter = New CustomListItemPresenter(Me)


		_baseMaintenance = BaseMaintenance

		MaintenanceGridControl.EmbeddedNavigator.Buttons.CancelEdit.Hint = "Cancel Edit"
		MaintenanceGridControl.EmbeddedNavigator.Buttons.Edit.Hint = "Edit"
		MaintenanceGridControl.EmbeddedNavigator.Buttons.EndEdit.Hint = "End Edit"
		MaintenanceGridControl.EmbeddedNavigator.Buttons.First.Hint = "First"
		MaintenanceGridControl.EmbeddedNavigator.Buttons.Last.Hint = "Last"
		MaintenanceGridControl.EmbeddedNavigator.Buttons.Next.Hint = "Next"
		MaintenanceGridControl.EmbeddedNavigator.Buttons.NextPage.Hint = "Next Page"
		MaintenanceGridControl.EmbeddedNavigator.Buttons.Prev.Hint = "Previous"
		MaintenanceGridControl.EmbeddedNavigator.Buttons.PrevPage.Hint = "Previous Page"

		MaintenanceGridControl.EmbeddedNavigator.Buttons.Remove.Hint = "Delete"
		MaintenanceGridControl.EmbeddedNavigator.Buttons.Append.Hint = "Add"
	End Sub

	#Region "From Interface"
	Public WriteOnly Property CustomListList() As XPCollection(Of CustomList) Implements ICustomListItem.CustomListList
		Set(ByVal value As XPCollection(Of CustomList))
			' Binds the CustomList collection to ddCustomList, giving the lists that an item can
			' be assigned to.
			Me.ddCustomList.DataSource = value
		End Set
	End Property

	Public Property CustomListItemList() As XPCollection(Of data.CustomListItem) Implements ICustomListItem.CustomListItemList
		Get
			Return _editedList
		End Get
		Set(ByVal value As XPCollection(Of data.CustomListItem))
			_editedList = value

			With Me.MaintenanceGridControl
				' Clearing DataMember makes the grid bind to the collection itself rather than to
				' a member of it, and BestFitColumns then resizes the columns to the new rows.
				.DataMember = ""
				.DataSource = _editedList
			End With

			Me.GridView1.BestFitColumns()
		End Set
	End Property

	Public ReadOnly Property ClientLayoutFileLocation() As String Implements ICustomListItem.ClientLayoutFileLocation
		Get
			Return ClientLayoutHelper.GetLayoutFile
		End Get
	End Property

	Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements MPPresenter.ICustomListItem.MaintenanceGrid, IMaintenanceControlGrid.MaintenanceGrid
		Get
			Return Me.GridView1
		End Get
	End Property

	Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew

	End Sub

	Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges
		presenter.Update()
	End Sub

	Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel

	End Sub

	Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
		' The export title carries today's date as year, month and day digits with no separators.
		MainForm.ExportReportToExcel(GridView1, String.Format("Data Maintenance - Custom Items ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
	End Sub

	Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
		If MaintenanceGridControl.IsPrintingAvailable Then
			MaintenanceGridControl.ShowPrintPreview()
		Else
			XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
	End Sub

	Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
		If e.KeyCode = Keys.Delete Then
			DeleteRecord()
			' Marking the key handled stops the grid's own delete, so the Delete key always goes
			' through the same confirm-and-check path as the navigator's Remove button.
			e.Handled = True
		End If
	End Sub

	Public Function CanDeleteRecord(ByVal RecordID As System.Guid) As Boolean Implements ICustomListItem.CanDeleteRecord
		' Asks MaintenanceReferentialIntegrity whether other records still refer to this custom
		' item, which decides between deleting and listing the references.
		Dim ri As New MaintenanceReferentialIntegrity
		Return ri.OKToDelete(MaintenanceTables.CustomItem, RecordID)
	End Function

	Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
		Dim dr As DialogResult = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)

		Select Case dr
			Case System.Windows.Forms.DialogResult.OK
				Dim RecordID As System.Guid = GridView1.GetFocusedRowCellValue(GridView1.Columns(CustomListItemView.IDField))
				Dim RecordName As String = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(CustomListItemView.FieldName)), String)

				If CanDeleteRecord(RecordID) Then
					Dim grid As GridControl = GridView1.GridControl
					' The object passed to the presenter comes from the binding manager's Current
					' position, not from the ID read above; both rely on the focused grid row
					' being the current binding position.
					Dim currencyManager As BindingManagerBase = CType(grid.BindingContext(grid.FocusedView.DataSource), BindingManagerBase)
					Dim record As CustomListItem = CType(currencyManager.Current, CustomListItem)
					If Not IsNothing(record) Then presenter.Delete(record)
				Else
					' A referenced item is not deleted; instead the host screen lists the records
					' that block the deletion.
					_baseMaintenance.ShowDeletionRelatedRecords(MaintenanceTables.CustomItem, RecordID, RecordName, False)
				End If

			Case System.Windows.Forms.DialogResult.Cancel

		End Select
	End Sub

	Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles MaintenanceGridControl.EmbeddedNavigator.ButtonClick
		' Only Remove is intercepted; every other navigator button keeps its default behaviour.
		If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
			DeleteRecord()
			e.Handled = True
		End If
	End Sub

	Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
		Return presenter.HasChanges
	End Function

	Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
		Dim RecordID As System.Guid = System.Guid.Empty, RecordName As String = String.Empty
		' GetRecord fills both values by reference; unlike DeleteRecord, the name here is the
		' cell's display text rather than its raw value.
		GetRecord(RecordID, RecordName)

		_baseMaintenance.ShowRelatedRecords(MaintenanceTables.CustomItem, RecordID, RecordName, False)
	End Sub

	Private Sub GetRecord(ByRef RecordID As System.Guid, ByRef RecordName As String)
		RecordID = GridView1.GetFocusedRowCellValue(GridView1.Columns(CustomListItemView.IDField))
		RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(CustomListItemView.FieldName))
	End Sub

	Private Sub GridView1_ValidateRow(ByVal sender As Object, ByVal e As ValidateRowEventArgs) Handles GridView1.ValidateRow
		Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = DirectCast(sender, DevExpress.XtraGrid.Views.Base.ColumnView)
		Dim colName As GridColumn = view.Columns("ItemName")
		Dim str As String = CStr(view.GetRowCellValue(e.RowHandle, colName))
		' Both checks always run, so an empty name and a missing list can be flagged on the same
		' row at once.
		If String.IsNullOrEmpty(str) Then
			e.Valid = False
			view.SetColumnError(colName, "An Item Name must be Entered")
		End If

		Dim colList As GridColumn = view.Columns("CustomListGUID")
		Dim CustomListID As System.Guid = view.GetRowCellValue(e.RowHandle, colList)

		If Not IsNothing(CustomListID) Then
			' A non-empty list GUID exits here and leaves e.Valid as the name check set it. For
			' example, with a blank name and a chosen list, the row stays invalid and only the
			' name column shows an error.
			If Not System.Guid.Empty.Equals(CustomListID) Then Exit Sub
		End If

		e.Valid = False
		view.SetColumnError(colList, "A List must be Selected")
	End Sub

	Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
		' NoAction suppresses the grid's default error dialog, so the column errors set in
		' ValidateRow are what the user sees, and the row stays in edit until it is corrected.
		e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
	End Sub
	#End Region

	#Region "Maintenance Grid Interface"
	Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
		' Besides toggling the auto-filter row, each call reapplies the row colours and clears any
		' active filter, so switching the filter row on or off drops filters already entered.
		GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow

		GridView1.Appearance.Row.BackColor = Color.PowderBlue
		GridView1.Appearance.Row.Options.UseBackColor = True
		GridView1.OptionsView.EnableAppearanceEvenRow = True
		GridView1.OptionsView.EnableAppearanceOddRow = True

		GridView1.ActiveFilter.Clear()
	End Sub
	#End Region

End Class
