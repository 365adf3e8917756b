' A grid maintenance view for cancellation reasons that binds a typed dataset to GridView1 through
' CancellationReasonBindingSource and hands saving to a CancellationReasonPresenter built around
' this view. Edits stay in the bound dataset until ApplyChanges commits the open edit and calls
' presenter.Update. Both the Delete key and the navigator's Remove button go through DeleteRecord,
' which asks for confirmation and checks referential integrity. DeleteRecord then either deletes
' the row or asks the IBaseMaintenance host to show the records that block it. New rows get a
' fresh GUID key as soon as the grid creates them.
Imports System
Imports vellaLix.MPPresenter
Imports vellaLix.MPBF
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Public Class CancellationReasonView

    Implements ICancellationReason, IMaintenanceControlGrid

    Private _baseMaintenance As IBaseMaintenance
    Private presenter As CancellationReasonPresenter

    ''' <summary>
    ''' Grid column field names used to read the key and display text of the focused row; the key
    ''' column is also what FindByCancellationReasonGUID searches on.
    ''' </summary>
    Const IDField As String = "CancellationReasonGUID"
    Const FieldName As String = "CancellationReason"

    Public Sub New(ByVal BaseMaintenance As IBaseMaintenance)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Routes navigator clicks here so that Remove goes through the confirmed,
        ' integrity-checked DeleteRecord.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick

        Global.vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(MaintenanceGrid)

        ' The presenter is given this view as its ICancellationReason. CancelReasonList reads its
        ' data back from the presenter.
        presenter = New CancellationReasonPresenter(Me)
        _baseMaintenance = BaseMaintenance

        ' Add any initialization after the InitializeComponent() call.
        'navigator hints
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


    Public Property CancelReasonList() As MPBF.CancellationReasonDataSet Implements ICancellationReason.CancelReasonList
        Get
            Return presenter.CancelReasonList
        End Get
        Set(ByVal value As MPBF.CancellationReasonDataSet)

            ' Binding is suspended while DataSource and DataMember are swapped, so the grid is not
            ' bound to a half-set source. The member comes from the table's own name, and value
            ' must not be Nothing because that name is read from it.
            With Me.CancellationReasonBindingSource
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.CancellationReason.TableName
                .ResumeBinding()
            End With

        End Set
    End Property

    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew
        CancellationReasonBindingSource.AddNew()
    End Sub

    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges

        ' Commits the cell edit in progress into its row first, so presenter.Update also sees the
        ' value the user is still typing.
        CancellationReasonBindingSource.EndEdit()
        presenter.Update()

    End Sub

    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel
        CancellationReasonBindingSource.CancelEdit()
    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport

        ' The export title ends with today's date as year, month and day digits.
        MainForm.ExportReportToExcel(Me.GridView1, String.Format("Data Maintenance - Cancellation Reas ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)

    End Sub

    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid

        Try
            ' Preview is only offered when the grid reports that printing is possible. Errors
            ' thrown by the preview are shown to the user and not rethrown.
            If MaintenanceGridControl.IsPrintingAvailable Then
                MaintenanceGridControl.ShowPrintPreview()
            Else
                XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            XtraMessageBox.Show("Error printing list: " & ControlChars.CrLf & ex.Message, "Printing error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub GridView1_InitNewRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles GridView1.InitNewRow
        ' Every new row needs its own key before it is committed, because lookups and deletes find
        ' rows by this GUID.
        Me.GridView1.SetFocusedRowCellValue(IDField, System.Guid.NewGuid)
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown

        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            ' Marking the key as handled stops the grid from running its own Delete handling after
            ' the confirmed delete.
            e.Handled = True
        End If

    End Sub

    Public Function CanDeleteRecord(ByVal RecordID As System.Guid) As Boolean

        Dim refInt As New MaintenanceReferentialIntegrity
        Return refInt.OKToDelete(ApplicationEnums.MaintenanceTables.CancellationReason, RecordID)

    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord

        Dim intResult As DialogResult = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
        Dim RecordID As System.Guid
        Dim RecordName As String
        Dim drv As MPBF.CancellationReasonDataSet.CancellationReasonRow

        Select Case intResult

            Case DialogResult.OK
                ' Read before the integrity check, so the ID and name passed to the host describe
                ' the focused row.
                RecordID = GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))
                'get row to be deleted
                RecordName = Me.GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))

                If CanDeleteRecord(RecordID) Then
                    drv = Me.CancelReasonList.CancellationReason.FindByCancellationReasonGUID(RecordID)
                    ' DataRow.Delete only marks an existing row as deleted, or drops a row that
                    ' was only added. Nothing reaches storage until ApplyChanges.
                    If drv IsNot Nothing Then drv.Delete()
                Else
                    ' The row is kept and the host lists the records that refer to it.
                    _baseMaintenance.ShowDeletionRelatedRecords(ApplicationEnums.MaintenanceTables.CancellationReason, RecordID, RecordName, False)
                End If

            Case DialogResult.Cancel
                ' OK and Cancel are the only results an OKCancel box can give.
                Exit Sub

        End Select

    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As NavigatorButtonClickEventArgs)

        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            ' Prevents the navigator's default removal, which would skip confirmation and the
            ' integrity check.
            e.Handled = True
        End If

    End Sub

    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges

        ' Ends the pending edit so that an unfinished change counts. The DataSource must already
        ' have been set through CancelReasonList.
        CancellationReasonBindingSource.EndEdit()
        Return CType(CancellationReasonBindingSource.DataSource, DataSet).HasChanges

    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords

        Dim RecordID As System.Guid = System.Guid.Empty
        Dim RecordName As String = String.Empty

        ' Fills both ByRef values from the focused row, replacing the empty defaults.
        GetRecord(RecordID, RecordName)
        _baseMaintenance.ShowRelatedRecords(ApplicationEnums.MaintenanceTables.CancellationReason, RecordID, RecordName, False)

    End Sub

    Private Sub GetRecord(ByRef RecordID As System.Guid, ByRef RecordName As String)

        RecordID = GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))
        RecordName = Me.GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))

    End Sub

    Public ReadOnly Property MaintenanceGrid() As GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return Me.GridView1
        End Get
    End Property

    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow

        GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        ' Each call also reapplies the powder-blue row colour and clears any active filter,
        ' whether the filter row is being shown or hidden.
        GridView1.Appearance.Row.BackColor = Color.PowderBlue
        GridView1.Appearance.Row.Options.UseBackColor = True
        GridView1.OptionsView.EnableAppearanceEvenRow = True
        GridView1.OptionsView.EnableAppearanceOddRow = True

        GridView1.ActiveFilter.Clear()

    End Sub
End Class
