' A DevExpress grid control that lists report definitions from an XPO collection and lets the user
' delete, print, export and save them. The view passes itself to a ReportsPresenter. Assigning
' ReportList rebinds the grid. Saving goes through the presenter, after which the open main form
' reloads its custom reports. The Delete key and the navigator Remove button share one
' confirmation path. That path checks referential integrity before handing the bound object to the
' presenter, and otherwise asks the parent maintenance control supplied in the constructor to show
' the records that block deletion.
Imports vellaLix.MPPresenter
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo

Public Class ReportsView
    Inherits DevExpress.XtraEditors.XtraUserControl
Implements IReports, IMaintenanceControlGrid

#Region " Private Variables"
    ''' <summary>
    ''' Parent user control reference
    ''' </summary>
    Private _baseMaintenance As IBaseMaintenance
    ''' <summary>
    ''' The business presenter object.
    ''' </summary>
    Private presenter As ReportsPresenter
    ''' <summary>
    ''' Object collection for List View.
    ''' </summary>
    Private _editedList As XPCollection(Of Data.ReportDefinition)
#End Region

#Region " Constructor "
    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New(ByVal BaseMaintenance As IBaseMaintenance)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' This has to run after InitializeComponent because it works on the designer-created grid
        ' view returned by MaintenanceGrid.
        Call UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)
        ' The presenter is kept for the whole life of the control and handles the saving, deleting
        ' and change tracking used below.
        Me.presenter = New ReportsPresenter(Me)
        Me._baseMaintenance = BaseMaintenance

        ' These hints are the tooltip text shown over each embedded navigator button.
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

#Region " Public Properties "
    ''' <summary>
    ''' Object collection to track changes for List View.
    ''' </summary>
    Public Property ReportList() As XPCollection(Of Data.ReportDefinition) Implements IReports.ReportList
        Get
            ' This returns whichever collection was last assigned, or Nothing before any
            ' assignment.
            Return Me._editedList
        End Get
        Set(ByVal value As XPCollection(Of Data.ReportDefinition))
            Me._editedList = value
            With Me.MaintenanceGridControl
                ' DataMember is cleared so the grid binds to the collection itself rather than to
                ' a named member inside it.
                .DataMember = String.Empty
                .DataSource = Me._editedList
            End With
            ' Column widths are refitted after every rebind so they suit the newly bound rows.
            Me.GridView1.BestFitColumns()
        End Set
    End Property
#End Region

#Region " Public Methods "
    ''' <summary>
    ''' Not implemented.
    ''' </summary>
    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew
    End Sub
    ''' <summary>
    ''' Save all changes made.
    ''' </summary>
    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges
        ' Pending edits are persisted through the presenter first, so the reload that follows sees
        ' the saved definitions.
        Me.presenter.Update()

        ' This requires an open form registered under the name MainForm whose type is MainForm,
        ' because the lookup result is cast directly and then called.
        DirectCast(My.Application.OpenForms.Item("MainForm"), MainForm).LoadCustomReports()
    End Sub
    ''' <summary>
    ''' Not implemented.
    ''' </summary>
    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel
    End Sub
    ''' <summary>
    ''' Export data to Excel.
    ''' </summary>
    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        ' The title ends with the current date formatted as four-digit year, month and day with no
        ' separators, for example eight digits in parentheses after "Reports".
        MainForm.ExportReportToExcel(Me.GridView1, String.Format("Data Maintenance - Reports ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
    End Sub
    ''' <summary>
    ''' Print the list.
    ''' </summary>
    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        ' The preview opens only when the grid reports that printing is available; otherwise the
        ' user gets an information box.
        If Me.MaintenanceGridControl.IsPrintingAvailable Then
            Me.MaintenanceGridControl.ShowPrintPreview()
        Else
            XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Delete the current record.
    ''' </summary>
    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        ' Only the Delete key is intercepted. Marking it handled stops the grid from applying its
        ' own default handling to the key.
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            Me.DeleteRecord()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Can you delete this type of record
    ''' </summary>
    Public Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
        ' A fresh checker is created on each call. A True result from OKToDelete is what allows
        ' DeleteRecord to go ahead.
        Dim objReference As New MaintenanceReferentialIntegrity

        Return objReference.OKToDelete(ApplicationEnums.MaintenanceTables.Reports, RecordID)
    End Function
    ''' <summary>
    ''' Delete the focused record after confirmation.
    ''' </summary>
    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        Dim msgResult As DialogResult

        'Ask User if they really want to delete the record
        msgResult = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)

        'Process Deletion
        Select Case msgResult
            ' With OKCancel buttons, OK and Cancel are the only results handled, and only OK leads
            ' to a deletion.
            Case Windows.Forms.DialogResult.OK
                Dim keyValue As Guid
                Dim keyName As String
                Dim objToDelete As vellaLix.Data.ReportDefinition
                Dim bindingManager As BindingManagerBase
                Dim gridControl As DevExpress.XtraGrid.GridControl

                ' The key and name are read by field name from the focused row. The name is only
                ' used if the integrity check blocks the delete.
                keyValue = DirectCast(Me.GridView1.GetFocusedRowCellValue( _
                Me.GridView1.Columns("ReportGUID")), Guid)
                keyName = CStr(Me.GridView1.GetFocusedRowCellValue( _
                    Me.GridView1.Columns("ReportName")))

                If Me.CanDeleteRecord(keyValue) Then
                    gridControl = Me.GridView1.GridControl
                    ' The object to delete is taken from the binding manager's Current item for
                    ' the focused view's data source, so the presenter receives the bound
                    ' ReportDefinition itself rather than a cell value.
                    bindingManager = gridControl.BindingContext.Item(gridControl.FocusedView.DataSource)
                    objToDelete = DirectCast(bindingManager.Current, vellaLix.Data.ReportDefinition)
                    ' If there is no current object, nothing is deleted and no message is shown.
                    If IsNothing(objToDelete) = False Then
                        Me.presenter.Delete(objToDelete)
                    End If

                Else 'show related records
                    ' When other data references this report, the parent control displays those
                    ' records, using the report name as the caption.
                    Me._baseMaintenance.ShowDeletionRelatedRecords(ApplicationEnums.MaintenanceTables.Reports, keyValue, keyName, False)
                End If
            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' Remove button command.
    ''' </summary>
    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles MaintenanceGridControl.EmbeddedNavigator.ButtonClick
        ' The navigator's Remove button is routed into the same confirmation and integrity path.
        ' Setting Handled stops the navigator from removing the row on its own.
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            Me.DeleteRecord()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Are there pending changes to apply?
    ''' </summary>
    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        ' Change tracking lives entirely in the presenter; the view keeps no dirty flag of its
        ' own.
        Return Me.presenter.HasChanges()
    End Function
    ''' <summary>
    ''' Show related records.
    ''' </summary>
    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        Dim dataID As Guid = Guid.Empty
        Dim dataName As String = String.Empty

        ' GetRecord overwrites both ByRef values from the focused row; the empty values above are
        ' only initial defaults.
        Call GetRecord(dataID, dataName)
        Me._baseMaintenance.ShowRelatedRecords(ApplicationEnums.MaintenanceTables.Reports, dataID, dataName, False)
    End Sub
    ''' <summary>
    ''' Get the record for this control.
    ''' </summary>
    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)
        RecordID = DirectCast(Me.GridView1.GetFocusedRowCellValue( _
        Me.GridView1.Columns("ReportGUID")), Guid)
        ' The name comes from the cell's display text here, whereas DeleteRecord converts the raw
        ' cell value with CStr.
        RecordName = Me.GridView1.GetFocusedRowCellDisplayText( _
            Me.GridView1.Columns("ReportName"))
    End Sub
    ''' <summary>
    ''' Get the Grid control for this maintenance UI.
    ''' </summary>
    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return Me.GridView1
        End Get
    End Property
    ''' <summary>
    ''' Show or hide the auto filter row.
    ''' </summary>
    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        ' Besides toggling the filter row, each call also sets the row colours and clears the
        ' active filter. Hiding the filter row therefore also drops any filter typed into it.
        Me.GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        Me.GridView1.Appearance.Row.BackColor = System.Drawing.Color.PowderBlue
        Me.GridView1.Appearance.Row.Options.UseBackColor = True
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.ActiveFilter.Clear()
    End Sub

#End Region

#Region " Private Variables "
    ''' <summary>
    ''' Field name corresponding to column in table
    ''' </summary>
    Private Const IDField As String = "ReportGUID"
    ''' <summary>
    ''' These constants hold the same field names that DeleteRecord and GetRecord pass to the grid
    ''' as literal strings.
    ''' </summary>
    Private Const FieldName As String = "ReportName"
#End Region

End Class
