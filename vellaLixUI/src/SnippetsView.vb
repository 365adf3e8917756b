' Shows and edits snippet records in a grid. The presenter passes a SnippetsDataSet to the
' SnippetsList setter, which binds it through SnippetsBindingSource to GridView1. Edits stay in
' that dataset until ApplyChanges commits the current edit and calls presenter.Update. The Delete
' key and the navigator's Remove button both lead to DeleteRecord, which only marks the dataset
' row. The constructor must run InitializeComponent first, because the navigator handler, the
' tooltips and the find panel all use controls that InitializeComponent creates.
Imports vellaLix.MPPresenter.ApplicationEnums
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid

Public Class SnippetsView
    Implements MPPresenter.ISnippets
    Implements IMaintenanceControlGrid

    ''' <summary>
    ''' Host maintenance object, used only to open the related-records view for the focused row.
    ''' </summary>
    Dim _baseMaintenance As MPPresenter.IBaseMaintenance
    Private presenter As MPPresenter.SnippetsPresenter
    ''' <summary>
    ''' Grid column names used to read the focused row's key and display name, so they must match
    ''' the dataset's column names.
    ''' </summary>
    Private Const IDField As String = "SnippetGUID"
    Private Const FieldName As String = "SnippetDescription"

#Region " New and Initialisation Code "

    Public Sub New(ByVal BaseMaintenance As MPPresenter.IBaseMaintenance)
        ' This call is required by the designer.
        InitializeComponent()
        ' Wired by hand rather than with Handles, so that Remove clicks go through the
        ' confirmation in DeleteRecord.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick
        ' Add any initialization after the InitializeComponent() call.

        vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(MaintenanceGrid)

        'refer to presenter for data modification activities
        presenter = New MPPresenter.SnippetsPresenter(Me)
        _baseMaintenance = BaseMaintenance

        'change tooltips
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

#Region " ISnippets Interface Implmementation "

    ''' <summary>
    ''' Reading asks the presenter, while writing rebinds the grid to the given dataset, which must
    ''' not be Nothing because its Snippets table is read.
    ''' </summary>
    Public Property SnippetsList() As MPBF.SnippetsDataSet Implements MPPresenter.ISnippets.SnippetsList
        Get
            Return presenter.SnippetsList()
        End Get
        Set(ByVal Value As MPBF.SnippetsDataSet)
            With SnippetsBindingSource
                ' Binding is suspended while DataSource and DataMember change, so the grid never
                ' binds to the dataset before the Snippets table is chosen.
                .SuspendBinding()
                SnippetsDataSet = Value
                .DataSource = SnippetsDataSet
                .DataMember = SnippetsDataSet.Snippets.TableName
                .ResumeBinding()
            End With
            'Fill screen
            GridView1.BestFitColumns()
        End Set
    End Property

    Public Sub AddNew() Implements MPPresenter.ISnippets.AddNew, IMaintenanceControlGrid.AddNew
        'Add new reccord
        SnippetsBindingSource.AddNew()
    End Sub

    ''' <summary>
    ''' EndEdit pushes any row still being edited into the dataset first; without it
    ''' presenter.Update would miss that row.
    ''' </summary>
    Public Sub ApplyChanges() Implements MPPresenter.ISnippets.ApplyChanges, IMaintenanceControlGrid.ApplyChanges

        'Save to database
        SnippetsBindingSource.EndEdit()
        presenter.Update()                              'call the apdate function in the data access layer

    End Sub

    Public Sub Cancel() Implements MPPresenter.ISnippets.Cancel, IMaintenanceControlGrid.Cancel
        SnippetsBindingSource.CancelEdit()
    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements MPPresenter.ISnippets.ExcelExport, IMaintenanceControlGrid.ExcelExport
        ' The export title carries today's date as yyyyMMdd, for example "Data Maintenance -
        ' Snippets (" followed by eight digits and ")".
        MainForm.ExportReportToExcel(GridView1, String.Format("Data Maintenance - Snippets ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
    End Sub

    Public Sub PrintGrid() Implements MPPresenter.ISnippets.PrintGrid, IMaintenanceControlGrid.PrintGrid
        If MaintenanceGridControl.IsPrintingAvailable Then
            MaintenanceGridControl.ShowPrintPreview()
        Else
            XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        ' Marking the key handled stops the grid from also acting on Delete after the
        ' confirmation.
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Asks the referential-integrity object whether the snippet with this GUID can be removed from
    ''' the Snippet table.
    ''' </summary>
    Public Function CanDeleteRecord(ByVal RecordID As System.Guid) As Boolean Implements MPPresenter.ISnippets.CanDeleteRecord
        Dim BusObj As New MPPresenter.MaintenanceReferentialIntegrity()

        Return BusObj.OKToDelete(MPPresenter.ApplicationEnums.MaintenanceTables.Snippet, RecordID)
    End Function

    Public Sub DeleteRecord() Implements MPPresenter.ISnippets.DeleteRecord, IMaintenanceControlGrid.DeleteRecord
        Dim TheAnswer As System.Windows.Forms.DialogResult
        TheAnswer = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
        Select Case TheAnswer
            Case Windows.Forms.DialogResult.OK
                Dim RecordID As System.Guid
                Dim RecordName As String

                ' The key comes from the focused grid row, but the row to delete is found in the
                ' dataset by that key.
                RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
                RecordName = CStr(GridView1.GetFocusedRowCellValue(GridView1.Columns(FieldName)))
                Dim eSnippet As MPBF.SnippetsDataSet.SnippetsRow
                ' FindBySnippetGUID returns Nothing when no row has the key, and then nothing is
                ' deleted. Delete marks a saved row as Deleted until Update runs, while a row
                ' added but not yet saved is removed at once.
                eSnippet = SnippetsDataSet.Snippets.FindBySnippetGUID(RecordID)
                If Not eSnippet Is Nothing Then eSnippet.Delete()

            ' Cancel leaves the data unchanged.
            Case Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        If e.Button.ButtonType = NavigatorButtonType.Remove Then
            DeleteRecord()
            ' Handled stops the navigator's own removal, so a row goes only after confirmation.
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements MPPresenter.ISnippets.HasChanges, IMaintenanceControlGrid.HasChanges
        ' Commits the pending edit so that a change still being typed counts in the result.
        SnippetsBindingSource.EndEdit()                                             ' Make sure that Save button's state is updated
        ' Assumes DataSource is a DataSet, as the SnippetsList setter leaves it.
        Return CType(SnippetsBindingSource.DataSource, DataSet).HasChanges     ' Save button is disabled if no changes are done
    End Function

    Public Sub ShowRelatedRecords() Implements MPPresenter.ISnippets.ShowRelatedRecords, IMaintenanceControlGrid.ShowRelatedRecords
        ' These starting values are overwritten by GetRecord before use.
        Dim RecordID As Guid = Guid.Empty
        Dim RecordName As String = String.Empty

        GetRecord(RecordID, RecordName)
        _baseMaintenance.ShowRelatedRecords(MaintenanceTables.Snippet, RecordID, RecordName, False)
    End Sub

    Private Sub GetRecord(ByRef RecordID As System.Guid, ByRef RecordName As String)
        RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
        ' The name is the cell's display text rather than its raw value, so the related-records
        ' view shows what the grid shows.
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub
#End Region

#Region " IMaintenanceGridControl Interface Implmementation "

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

    ''' <summary>
    ''' Besides toggling the filter row, each call sets the row colour and clears any active filter,
    ''' whichever value is passed.
    ''' </summary>
    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        With GridView1
            .OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
            .Appearance.Row.BackColor = System.Drawing.Color.PowderBlue
            .Appearance.Row.Options.UseBackColor = True
            .OptionsView.EnableAppearanceEvenRow = True
            .OptionsView.EnableAppearanceOddRow = True
            .ActiveFilter.Clear()
        End With
    End Sub
#End Region

End Class
