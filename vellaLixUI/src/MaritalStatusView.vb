' A DevExpress grid control for maintaining the list of marital statuses, acting both as the view
' for a MaritalStatusPresenter and as a maintenance grid for a hosting maintenance screen. Data
' arrives through the MaritalStatusList setter, which binds the dataset's MaritalStatus table to
' the binding source behind the grid. Edits stay in that dataset until ApplyChanges pushes any
' open edit and asks the presenter to update. The Delete key and the navigator's Remove button
' both go through DeleteRecord. It confirms with the user, checks referential integrity, and then
' either marks the row deleted or hands the record to the host to show what still refers to it.
Imports vellaLix.MPPresenter
Imports DevExpress.XtraEditors
Imports vellaLix.MPBF
Public Class MaritalStatusView
    Implements IMaritalStatus, IMaintenanceControlGrid

#Region " Private Members "
    ''' <summary>
    ''' Host screen, used only to show the records that refer to a marital status.
    ''' </summary>
    Private _baseMaintenance As IBaseMaintenance
    Private presenter As MaritalStatusPresenter
    ''' <summary>
    ''' Grid column names used to read the focused row's key and display text. They must match the
    ''' dataset's column names or the column lookups fail.
    ''' </summary>
    Private Const IDField As String = "MaritalStatusGUID"
    Private Const FieldName As String = "MaritalStatus"
#End Region

#Region " Constructors "
    Public Sub New( _
       ByVal BaseMaintenance As IBaseMaintenance)
        InitializeComponent()

        vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)


        ' Created after InitializeComponent and given this view, so the presenter can reach a
        ' fully built control.
        presenter = New MaritalStatusPresenter(Me)
        _baseMaintenance = BaseMaintenance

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
#End Region

#Region " IMaritalStatus Implementation "

    ''' <summary>
    ''' Reads return the presenter's dataset, while writes rebind the grid. A set therefore changes
    ''' what is shown, not what the getter returns.
    ''' </summary>
    Public Property MaritalStatusList() As MaritalStatusDataSet Implements IMaritalStatus.MaritalStatusList
        Get
            Return presenter.MaritalStatusList
        End Get
        Set(ByVal value As MaritalStatusDataSet)
            With Me.MaritalStatusBindingSource
                ' Binding is suspended while DataSource and DataMember change together, so the
                ' grid never binds to a half-set source. The value must not be Nothing, because
                ' its MaritalStatus table name is read.
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.MaritalStatus.TableName
                .ResumeBinding()
            End With
        End Set
    End Property

    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew
        Me.MaritalStatusBindingSource.AddNew()
    End Sub

    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges
        ' Commits a row still being edited into the dataset first, so presenter.Update sees that
        ' edit too.
        Me.MaritalStatusBindingSource.EndEdit()
        presenter.Update()
    End Sub

    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel
        Me.MaritalStatusBindingSource.CancelEdit()
    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        ' The export title carries the current date formatted as yyyyMMdd.
        MainForm.ExportReportToExcel(Me.GridView1, String.Format("Data Maintenance - Marital Status ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
    End Sub

#End Region

#Region " Gridview events "
    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        ' Shows the preview only when the grid reports that printing is available; otherwise it
        ' tells the user to check the printer.
        If Me.MaintenanceGridControl.IsPrintingAvailable = True Then
            Me.MaintenanceGridControl.ShowPrintPreview()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Marked as handled so the grid does not act on the key itself after the confirmation
            ' path has run.
            Me.DeleteRecord()
            e.Handled = True
        End If
    End Sub
#End Region

#Region " IMaintenanceControlGrid Implementation "

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return Me.GridView1
        End Get
    End Property

    ''' <summary>
    ''' True when the integrity check finds nothing that blocks removing this marital status id.
    ''' </summary>
    Public Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
        Dim RefIntegrity As New MaintenanceReferentialIntegrity
        Return RefIntegrity.OKToDelete( _
           ApplicationEnums.MaintenanceTables.MaritalStatus, _
           RecordID)
    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        Dim userChoice As System.Windows.Forms.DialogResult
        userChoice = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
        Select Case userChoice
            Case Windows.Forms.DialogResult.OK
                ' Key and name come from the focused row, so the row the user sees selected is the
                ' one acted on.
                Dim deleteKey As Guid = CType(Me.GridView1.GetFocusedRowCellValue(Me.GridView1.Columns(IDField)), Guid)
                Dim deleteRecordName As String = Me.GridView1.GetFocusedRowCellDisplayText(Me.GridView1.Columns(FieldName))

                If CanDeleteRecord(deleteKey) = True Then
                    ' Delete only changes the row's state in the dataset; the store is changed
                    ' later, when ApplyChanges calls presenter.Update.
                    Dim row As MaritalStatusDataSet.MaritalStatusRow = Me.MaritalStatusList.MaritalStatus.FindByMaritalStatusGUID(deleteKey)
                    If row IsNot Nothing Then
                        row.Delete()
                    End If
                Else
                    ' A referenced record is left in place, and the host lists what refers to it
                    ' instead.
                    _baseMaintenance.ShowDeletionRelatedRecords(ApplicationEnums.MaintenanceTables.MaritalStatus, deleteKey, deleteRecordName, False)
                End If

            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select
    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles MaintenanceGridControl.EmbeddedNavigator.ButtonClick
        ' Replaces the navigator's own removal with the confirmation and integrity check, and
        ' leaves other buttons to the grid.
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            Me.DeleteRecord()
            e.Handled = True
        End If
    End Sub


    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        ' Pushes an open cell edit into the dataset first, so an unfinished edit counts as a
        ' change. The cast assumes the setter has put a DataSet here.
        Me.MaritalStatusBindingSource.EndEdit()
        Return CType(Me.MaritalStatusBindingSource.DataSource, DataSet).HasChanges
    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        ' Set to empty values only because GetRecord fills them by reference.
        Dim RecordID As Guid = Guid.Empty
        Dim RecordName As String = String.Empty
        GetRecord(RecordID, RecordName)

        Me._baseMaintenance.ShowRelatedRecords( _
           ApplicationEnums.MaintenanceTables.MaritalStatus, _
           RecordID, _
           RecordName, _
           False)
    End Sub

    Private Sub GetRecord( _
       ByRef RecordID As Guid, _
       ByRef RecordName As String)
        RecordID = CType(Me.GridView1.GetFocusedRowCellValue(Me.GridView1.Columns(IDField)), Guid)
        RecordName = Me.GridView1.GetFocusedRowCellDisplayText(Me.GridView1.Columns(FieldName))
    End Sub

#End Region


    ''' <summary>
    ''' Each call also sets the row colours and clears the active filter, so toggling the filter row
    ''' drops any filter already typed.
    ''' </summary>
    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow

        Me.GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        Me.GridView1.Appearance.Row.BackColor = Color.PowderBlue
        Me.GridView1.Appearance.Row.Options.UseBackColor = True
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.ActiveFilter.Clear()

    End Sub
End Class
