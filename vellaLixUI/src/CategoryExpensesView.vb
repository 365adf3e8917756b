' Maintains expense categories in a DevExpress grid bound through a BindingSource to an XPO
' collection. The control builds its presenter with itself as the view and keeps the host
' maintenance screen for showing related records. Edits go through the BindingSource. ApplyChanges
' and HasChanges end the current row edit before asking the presenter, so a row still being typed
' is counted. The Delete key and the navigator's Remove button both lead to one confirm-and-delete
' path. That path checks referential integrity first, then deletes the object from the presenter's
' session or asks the host to list the blocking records.
Imports vellaLix.MPPresenter
Imports vellaLix.Data
Imports DevExpress.Data.Filtering

Public Class CategoryExpensesView
    Implements MPPresenter.ICategoryExpenses, IMaintenanceControlGrid

    ''' <summary>
    ''' Host screen used to display records that reference the focused category, both when a delete
    ''' is refused and on request.
    ''' </summary>
    Private _baseMaintenance As MPPresenter.IBaseMaintenance

    Private presenter As CategoryExpenseSPresenter

    ''' <summary>
    ''' Grid column names for the focused row's key and display name; they must match the columns in
    ''' GridView1.
    ''' </summary>
    Private Const IDField As String = "CategoryExpenseGUID"
    Private Const FieldName As String = "CategoryExpense"

    Public Sub New(ByVal BaseMaintenance As MPPresenter.IBaseMaintenance)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Attached by hand so the navigator's Remove button goes to the confirmation path in
        ' DeleteRecord.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick

        ' Add any initialization after the InitializeComponent() call.
        UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)

        ' The view passes itself so the presenter can reach it through ICategoryExpenses.
        presenter = New CategoryExpenseSPresenter(Me)

        _baseMaintenance = BaseMaintenance

        'Set Hints for Nav Buttons
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Append.Hint = "Add"
        MaintenanceGridControl.EmbeddedNavigator.Buttons.CancelEdit.Hint = "Cancel Edit"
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
    ''' The getter reads the presenter's collection, while the setter only rebinds the BindingSource
    ''' to the assigned collection.
    ''' </summary>
    Public Property CategoryExpensesList As DevExpress.Xpo.XPCollection(Of Data.CategoryExpenses) Implements MPPresenter.ICategoryExpenses.CategoryExpensesList
        Get
            Return presenter.CategoryExpensesList
        End Get
        Set(value As DevExpress.Xpo.XPCollection(Of Data.CategoryExpenses))
            With CategoryExpensesBindingSource
                ' Binding is suspended while the source is swapped so the grid does not refresh
                ' against a partly set source; an empty DataMember binds to the collection itself.
                .SuspendBinding()
                .DataSource = value
                .DataMember = ""
                .ResumeBinding()
            End With
        End Set
    End Property

    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew
        CategoryExpensesBindingSource.AddNew()
    End Sub

    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges

        ' EndEdit pushes the row being edited into its bound object first, so presenter.Update
        ' includes the last change.
        CategoryExpensesBindingSource.EndEdit()
        presenter.Update()

    End Sub

    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel
        CategoryExpensesBindingSource.CancelEdit()
    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        ' The sheet title ends with today's date as a yyyyMMdd stamp in brackets.
        MainForm.ExportReportToExcel(GridView1, _
                                     String.Format("Data Maintenance - Expense Categories ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
    End Sub

    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        If Me.MaintenanceGridControl.IsPrintingAvailable Then
            Me.MaintenanceGridControl.ShowPrintPreview()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", _
                                            "Printing Unavailable", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown

        ' Marking the key handled stops the grid from acting on Delete itself, so every delete
        ' passes through confirmation.
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            e.Handled = True
        End If

    End Sub

    Public Function CanDeleteRecord(ByVal RecordID As System.Guid) As Boolean Implements MPPresenter.ICategoryExpenses.CanDeleteRecord

        Dim refItegrity As MaintenanceReferentialIntegrity
        refItegrity = New MaintenanceReferentialIntegrity

        ' Delegates the decision to MaintenanceReferentialIntegrity for the CategoryExpenses
        ' table.
        Return refItegrity.OKToDelete(ApplicationEnums.MaintenanceTables.CategoryExpenses, RecordID)

    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord

        Dim Response As Windows.Forms.DialogResult
        Response = DevExpress.XtraEditors.XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)

        Select Case Response
            Case Windows.Forms.DialogResult.OK
                Dim RecordID As Guid
                Dim RecID = GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))
                ' With no focused row the cell value is Nothing, and RecordID keeps its default of
                ' Guid.Empty.
                RecordID = If(RecID Is Nothing, RecordID, DirectCast(RecID, Guid))

                Dim RecordName As String
                RecordName = String.Empty


                ' The name only labels the related-records list; a null cell leaves it as an empty
                ' string.
                If GridView1.GetFocusedRowCellValue(GridView1.Columns(FieldName)) IsNot Nothing Then
                    RecordName = GridView1.GetFocusedRowCellValue(GridView1.Columns(FieldName)).ToString
                End If

                If CanDeleteRecord(RecordID) Then

                    ' Finds the persisted object by GUID in the presenter's session. A key with no
                    ' match deletes nothing.
                    Dim rec As CategoryExpenses = presenter.Session.FindObject(Of CategoryExpenses)(CriteriaOperator.Parse("CategoryExpenseGUID = ?", RecordID))

                    If rec IsNot Nothing Then presenter.Session.Delete(rec)

                Else

                    ' If references block the delete, the host lists them and the method returns
                    ' without deleting.
                    _baseMaintenance.ShowDeletionRelatedRecords(ApplicationEnums.MaintenanceTables.CategoryExpenses, RecordID, RecordName, False)
                    Return

                End If

            Case Windows.Forms.DialogResult.Cancel
                Return

        End Select

    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            ' Handling the event suppresses the navigator's built-in remove.
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        ' Ends the pending row edit so an unfinished edit shows up as a change.
        Me.CategoryExpensesBindingSource.EndEdit()
        Return presenter.HasChanges

    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        Dim RecordID As Guid = Guid.Empty
        Dim RecordName As String = String.Empty
        GetRecord(RecordID, RecordName)

        _baseMaintenance.ShowRelatedRecords(ApplicationEnums.MaintenanceTables.CategoryExpenses, _
             RecordID, RecordName, False)

    End Sub

    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)
        Dim RecID = GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))
        ' A missing value becomes Nothing, which for a Guid is Guid.Empty.
        RecordID = If(RecID Is Nothing, Nothing, DirectCast(RecID, Guid))

        ' Uses the formatted display text rather than the raw cell value for the name.
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow

        Me.GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        GridView1.Appearance.Row.BackColor = System.Drawing.Color.PowderBlue ' alternating row colours
        GridView1.Appearance.Row.Options.UseBackColor = True ' alternating row colours
        GridView1.OptionsView.EnableAppearanceEvenRow = True ' alternating row colours
        GridView1.OptionsView.EnableAppearanceOddRow = True ' alternating row colours
        ' Showing or hiding the filter row also clears any filter already applied.
        GridView1.ActiveFilter.Clear()

    End Sub


End Class
