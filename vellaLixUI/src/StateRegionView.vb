' A grid maintenance screen for state region records that shows a collection supplied through the
' IStateRegion interface and passes save, delete and change checks to a StateRegionPresenter. The
' constructor creates the presenter with this view and hooks the grid navigator, and assigning
' StateRegionList rebinds the grid. The Delete key and the navigator's Remove button both go
' through DeleteRecord. DeleteRecord asks for confirmation and checks referential integrity, then
' either has the presenter delete the current row or shows the blocking related records through
' the base maintenance object.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpellChecker
Imports vellaLix.MPPresenter

Public Class StateRegionView
    Implements MPPresenter.IStateRegion
    Implements IMaintenanceControlGrid
#Region "Properties"
    Dim _baseMaintenance As IBaseMaintenance
    Dim presenter As StateRegionPresenter
    Dim _parent As BaseMaintenance
    Dim _editedList As DevExpress.Xpo.XPCollection(Of Data.StateRegion)
    ''' <summary>
    ''' Column names used to read the focused row's ID and display name in DeleteRecord and
    ''' GetRecord.
    ''' </summary>
    Private Const IDField As String = "StateID"
    Private Const FieldName As String = "StateRegion"

#End Region

#Region "Constructor"
    Sub New(ByVal BaseMaintenance As IBaseMaintenance)
        InitializeComponent()
        ' Hooked by hand so the Remove button can be intercepted and sent through the confirmation
        ' path.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick

        Global.vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)

        ' Created after InitializeComponent, so the grid control already exists if the presenter
        ' assigns StateRegionList during construction.
        Me.presenter = New StateRegionPresenter(Me)
        _baseMaintenance = BaseMaintenance


        With Me.MaintenanceGridControl.EmbeddedNavigator.Buttons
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

#Region "IStateRegion"

    Public Property StateRegionList() As DevExpress.Xpo.XPCollection(Of Data.StateRegion) Implements MPPresenter.IStateRegion.StateRegionList
        Get
            Return _editedList
        End Get
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of Data.StateRegion))
            _editedList = value
            ' Each new list replaces the grid's data source, and BestFitColumns then resizes the
            ' columns to the new content.
            Me.MaintenanceGridControl.DataSource = _editedList
            Me.GridView1.BestFitColumns()
        End Set
    End Property
#End Region

#Region "Methods"
    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew

    End Sub

    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges
        Me.presenter.Update()
    End Sub

    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel

    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        Dim ExcelFileName As String
        ' The name ends with today's date in yyyyMMdd form inside parentheses, so exports from
        ' different days get different names.
        ExcelFileName = String.Format("Data Maintenance - State Regions ({0})", Format(Date.Now, "yyyyMMdd"))
        MainForm.ExportReportToExcel(GridView1, ExcelFileName, Nothing)
    End Sub

    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        ' Print preview opens only when the grid reports that printing is available. Otherwise an
        ' information box is shown and nothing prints.
        If Me.MaintenanceGridControl.IsPrintingAvailable Then
            Me.MaintenanceGridControl.ShowPrintPreview()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            Me.DeleteRecord()
            ' Marking the key handled keeps the grid from also processing Delete after our
            ' confirmation flow.
            e.Handled = True
        End If
    End Sub

    Public Function CanDeleteRecord(ByVal RecordID As Integer) As Boolean

        Dim Ref As New MaintenanceReferentialIntegrity
        ' Whether the record may go is decided by OKToDelete for the StateRegion table and this
        ' ID.
        Return Ref.OKToDelete(ApplicationEnums.MaintenanceTables.StateRegion, RecordID)

    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        Dim MessageResult As DialogResult
        MessageResult = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)

        Select Case MessageResult
            Case DialogResult.OK
                Dim RecordId As Integer
                Dim RecordName As String
                ' The cell values come back as Object and are converted implicitly to Integer and
                ' String here.
                RecordId = GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))
                RecordName = GridView1.GetFocusedRowCellValue(GridView1.Columns(FieldName))

                If CanDeleteRecord(RecordId) Then
                    Dim GLCode As Data.StateRegion
                    Dim currencymanager As BindingManagerBase

                    With Me.GridView1.GridControl
                        ' The record to delete is the binding manager's current item for the
                        ' view's data source, not a lookup by RecordId, so it depends on that
                        ' position matching the focused row.
                        currencymanager = .BindingContext(.FocusedView.DataSource)
                        GLCode = currencymanager.Current
                    End With
                    ' Nothing is deleted when the binding manager has no current item.
                    If Not IsNothing(GLCode) Then
                        presenter.Delete(GLCode)
                    End If
                Else
                    ' When deletion is blocked, the records that reference this ID are shown with
                    ' its name.
                    _baseMaintenance.ShowDeletionRelatedRecords(ApplicationEnums.MaintenanceTables.StateRegion, RecordId, RecordName, False)
                End If
            ' Any result other than OK or Cancel also ends without action, because no other case
            ' is handled.
            Case DialogResult.Cancel
                Exit Sub
        End Select
    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            ' Handling the event suppresses the navigator's built-in remove, so rows are removed
            ' only after confirmation.
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        Return Me.presenter.HasChanges
    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        ' These defaults are always overwritten by GetRecord from the focused row.
        Dim RecordID As Integer = 0
        Dim RecordName As String = String.Empty
        GetRecord(RecordID, RecordName)
        _baseMaintenance.ShowRelatedRecords(ApplicationEnums.MaintenanceTables.StateRegion, RecordID, RecordName, False)
    End Sub

    Private Sub GetRecord(ByRef RecordID As Integer, ByRef RecordName As String)
        RecordID = GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))
        ' Uses the display text, whereas DeleteRecord reads the raw cell value for the name.
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        Me.GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        ' Whatever the argument, each call also sets the row colours and clears the active filter.
        Me.GridView1.Appearance.Row.BackColor = Color.PowderBlue
        Me.GridView1.Appearance.Row.Options.UseBackColor = True
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.ActiveFilter.Clear()
    End Sub
#End Region

End Class
