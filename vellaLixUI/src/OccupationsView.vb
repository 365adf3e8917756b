' Provides a grid maintenance screen for occupation records. It serves as the view that an
' OccupationsPresenter drives and as the grid control that a base maintenance host calls into.
' Data arrives through the OccupationsList setter, which rebinds OccupationsBindingSource to the
' dataset's Occupations table. Edits flow back through that binding source, and ApplyChanges hands
' them to the presenter. Deletion from the Delete key, the navigator's Remove button or the host
' goes through one confirm-and-check routine, and related-record lookups are passed to the
' IBaseMaintenance host.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports vellaLix.MPPresenter
Imports System.Windows.Forms
Imports vellaLix.MPPresenter.ApplicationEnums

Public Class OccupationsView
    Inherits XtraUserControl
    Implements IOccupationsPresenter
    Implements IMaintenanceControlGrid

    Private _baseMaintenance As IBaseMaintenance
    Private presenter As OccupationsPresenter
    ''' <summary>
    ''' Column names used to read the key and the display text of the focused row; they must match
    ''' the grid's column field names.
    ''' </summary>
    Private Const IDField As String = "OccupationGUID"
    Private Const FieldName As String = "Occupation"

    Public Sub New(ByVal BaseMaintenance As IBaseMaintenance)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Wired after InitializeComponent because the navigator only exists once the designer code
        ' has run.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick

        ' Add any initialization after the InitializeComponent() call.
        Global.vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(MaintenanceGrid)
        presenter = New OccupationsPresenter(Me)

        'Set the formview to the base maintenance message pipeline
        _baseMaintenance = BaseMaintenance

        ' These hints replace the navigator buttons' tooltips with plain English labels.
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Append.Hint = "Add"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.CancelEdit.Hint = "Cancel Edit"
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

#Region " IOccupationsPresenter "

    ''' <summary>
    ''' The getter returns the presenter's dataset rather than the bound source, while the setter
    ''' only changes what the grid shows.
    ''' </summary>
    Public Property OccupationsList() As MPBF.OccupationsDataSet Implements IOccupationsPresenter.OccupationsList
        Get
            Return presenter.OccupationsList
        End Get
        Set(ByVal Value As MPBF.OccupationsDataSet)
            ' Binding is suspended while both DataSource and DataMember change, so the grid does
            ' not refresh against a half-set source. A Nothing value would fail at
            ' Value.Occupations.
            With OccupationsBindingSource
                .SuspendBinding()
                .DataSource = Value
                .DataMember = Value.Occupations.TableName
                .ResumeBinding()
            End With
        End Set
    End Property

    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew

        OccupationsBindingSource.AddNew()

    End Sub

    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges

        ' The pending row edit is committed first, so the current row is part of what the
        ' presenter's Update receives.
        OccupationsBindingSource.EndEdit()
        presenter.Update()

    End Sub

    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel

        ' Only the uncommitted edit of the current row is discarded; rows whose edits were already
        ' ended stay changed in the dataset.
        OccupationsBindingSource.CancelEdit()

    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport

        MainForm.ExportReportToExcel(Me.GridView1, String.Format("Data Maintenance - Occupations ({0})", Format(DateTime.Now, "yyyyMMdd")), Nothing)

    End Sub

    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        ' The preview is shown only when printing support reports itself available; otherwise the
        ' user gets a message instead of an error.
        If Me.MaintenanceGridControl.IsPrintingAvailable Then
            Me.MaintenanceGridControl.ShowPrintPreview()
        Else
            XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown

        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            ' Marking the key handled keeps the grid from acting on Delete itself, so the
            ' confirmation and the integrity check always run.
            e.Handled = True
        End If

    End Sub

    Public Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean

        ' A new checker is built on every call, and OKToDelete decides from the Occupations table
        ' and the record's key.
        Dim RI As New MaintenanceReferentialIntegrity

        'Verify referential integrity
        Return RI.OKToDelete(MaintenanceTables.Occupations, RecordID)

    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord

        ' Get user confirmation
        Select Case XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
            Case Windows.Forms.DialogResult.OK
                Dim RecordID As Guid
                Dim Record As MPBF.OccupationsDataSet.OccupationsRow

                ' The key and name are read from the focused row before the check, so the name is
                ' available for the related-records message.
                RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
                Dim RecordName As String = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))

                ' Dont attempt to delete the record if there are child records
                If CanDeleteRecord(RecordID) Then
                    'if so, delete it -- note: just delete it from the list, the datasource
                    'will delete it from the datastore
                    Record = Me.OccupationsList.Occupations.FindByOccupationGUID(RecordID)
                    ' FindBy returns Nothing when no row has that key. Delete only marks the row
                    ' as Deleted, so the removal stays pending until ApplyChanges.
                    If Not Record Is Nothing Then Record.Delete()
                Else
                    ' When other records still refer to this occupation, the host lists them
                    ' instead of the row being deleted.
                    _baseMaintenance.ShowDeletionRelatedRecords(MaintenanceTables.Occupations, RecordID, RecordName, False)
                End If

            Case Windows.Forms.DialogResult.Cancel

        End Select

    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        Select Case e.Button.ButtonType

            Case NavigatorButtonType.Remove
                ' Get User confirmation then delete the current record
                DeleteRecord()
                ' Handled suppresses the navigator's own removal, which would skip the
                ' confirmation and the integrity check.
                e.Handled = True

        End Select
    End Sub

    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges

        ' Ending the edit first lets an unfinished row edit count as a change. The cast assumes
        ' that the setter bound a DataSet.
        OccupationsBindingSource.EndEdit()

        Return CType(OccupationsBindingSource.DataSource, DataSet).HasChanges

    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        Dim RecordID As Guid = Guid.Empty
        Dim RecordName As String = String.Empty

        GetRecord(RecordID, RecordName)
        _baseMaintenance.ShowRelatedRecords(MaintenanceTables.Occupations, RecordID, RecordName, False)
    End Sub
    ''' <summary>
    ''' Fills both ByRef outputs from the focused row, the same reads that DeleteRecord makes
    ''' inline.
    ''' </summary>
    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)
        RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub

    Public ReadOnly Property MaintenanceGrid() As GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        ' Besides toggling the auto-filter row, each call also applies the row colouring and
        ' clears any active filter, so hiding the row never leaves an invisible filter in force.
        GridView1.Appearance.Row.BackColor = Color.PowderBlue
        GridView1.Appearance.Row.Options.UseBackColor = True
        GridView1.OptionsView.EnableAppearanceEvenRow = True
        GridView1.OptionsView.EnableAppearanceOddRow = True
        GridView1.ActiveFilter.Clear()
    End Sub

End Class
