' A grid maintenance screen for custom list fields, bound to an XPO collection that arrives
' through CustomListFieldList, with the list lookup filled through CustomListList. Saving, change
' tracking and deletion go through a CustomListFieldPresenter that is built in the constructor
' around this view. The Delete key and the navigator's Remove button both lead to DeleteRecord. It
' asks for confirmation and checks referential integrity. It then either hands the focused bound
' object to the presenter or asks the host maintenance object to list the records that block
' deletion. Row validation requires a name and a selected list.
Imports System.Windows.Forms
Imports vellaLix.MPPresenter
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Public Class CustomListFieldView
    Implements vellaLix.MPPresenter.ICustomListField, vellaLix.UI.IMaintenanceControlGrid
#Region "Fields"
    Private WithEvents _baseMaintenance As IBaseMaintenance
#End Region
    Private presenter As CustomListFieldPresenter

    Public Sub New(ByVal BaseMaintenance As IBaseMaintenance)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        ' This must follow InitializeComponent, because the grid view only exists once the
        ' designer code has run.
        Global.vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(MaintenanceGrid)
        ' The presenter keeps this view; ApplyChanges, HasChanges and deletion all go through it.
        presenter = New CustomListFieldPresenter(Me)

        ' Add any initialization after the InitializeComponent() call.
        Me._baseMaintenance = BaseMaintenance

        ''sets Tooltips
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.CancelEdit.Hint = "Cancel Edit"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Edit.Hint = "Edit"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.EndEdit.Hint = "End Edit"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.First.Hint = "First"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Last.Hint = "Last"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Next.Hint = "Next"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.NextPage.Hint = "Next Page"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Prev.Hint = "Previous"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.PrevPage.Hint = "Previous Page"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Remove.Hint = "Delete"
        Me.MaintenanceGridControl.EmbeddedNavigator.Buttons.Append.Hint = "Add"
    End Sub

#Region "Properties"
    ''' <summary>
    ''' Backing field for the bound collection.
    ''' </summary>
    Private _editedList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.CustomListField)
    Public Property CustomListFieldList() As DevExpress.Xpo.XPCollection(Of vellaLix.Data.CustomListField) Implements ICustomListField.CustomListFieldList
        Get
            Return _editedList
        End Get
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of vellaLix.Data.CustomListField))
            _editedList = value
            With MaintenanceGridControl
                ' The data member is cleared before the source is set, so the grid binds to the
                ' collection itself and not to a sub-list.
                .DataMember = ""
                .DataSource = _editedList
            End With
            ' Columns are sized after binding so that they fit the newly loaded data.
            Me.GridView1.BestFitColumns()
        End Set
    End Property
#End Region

#Region "Methods"

    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew

    End Sub

    ''' <summary>
    ''' Column field names used by DeleteRecord, GetRecord and row validation to find grid columns.
    ''' They must match the CustomListField property names, or the column lookups fail.
    ''' </summary>
    Const IDField As String = "CustomListFieldGUID"
    Const FieldName As String = "CustomListFieldName"

    ''' <summary>
    ''' Pending grid edits are saved by the presenter.
    ''' </summary>
    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges
        presenter.Update()
    End Sub

    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel

    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        ' The export title ends in the current date in yyyyMMdd form, for example "Data
        ' Maintenance - Custom Fields (yyyyMMdd)".
        MainForm.ExportReportToExcel(Me.GridView1, String.Format("Data Maintenance - Custom Fields ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
    End Sub

    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        ' If no printer is available, an information message is shown instead of a preview.
        If Me.MaintenanceGridControl.IsPrintingAvailable Then
            MaintenanceGridControl.ShowPrintPreview()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            ' Marking the key as handled stops the grid's own delete, so a row is removed only
            ' through the confirmed path.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The check asks the referential integrity helper whether other data still refers to this
    ''' custom list field ID.
    ''' </summary>
    Public Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
        'checks to see if the Record being deleted is referred to by other Data
        Dim refInt As New MaintenanceReferentialIntegrity
        Return refInt.OKToDelete(ApplicationEnums.MaintenanceTables.CustomListField, RecordID)
    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        'shows the relevant message 
        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
        Dim ID As Guid
        Dim recordName As String
        'If there is no confirmation exit the sub
        Select Case result
            ' On OK the ID and name are read from the focused row. The name is used only to label
            ' the related-records display if deletion is refused.
            Case DialogResult.OK
                ''pick up ID & Name of record about to be deleted
                ID = CType(Me.GridView1.GetFocusedRowCellValue( _
                    Me.GridView1.Columns(IDField)), Guid)
                recordName = CType(Me.GridView1.GetFocusedRowCellValue(Me.GridView1.Columns(FieldName)), String)


                If Me.CanDeleteRecord(ID) Then
                    ''proceed with deletion after checking relationships
                    Dim Grid As DevExpress.XtraGrid.GridControl = Me.GridView1.GridControl
                    Dim bindingManager As BindingManagerBase
                    ' The current object is taken from the BindingContext of the focused view's
                    ' data source, so the presenter receives the bound CustomListField object
                    ' itself and not just cell values.
                    bindingManager = Grid.BindingContext(Grid.FocusedView.DataSource)
                    Dim row As vellaLix.Data.CustomListField = _
                        CType(bindingManager.Current, vellaLix.Data.CustomListField)
                    If Not (IsNothing(row)) Then
                        presenter.Delete(row)
                    End If
                Else
                    ' Deletion is refused, and the records that refer to this field are shown
                    ' instead.
                    _baseMaintenance.ShowDeletionRelatedRecords(ApplicationEnums.MaintenanceTables.CustomListField, ID, recordName, False)
                End If
            ' Cancel leaves without any change.
            Case DialogResult.Cancel
                Exit Sub

        End Select
    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles MaintenanceGridControl.EmbeddedNavigator.ButtonClick
        ' The navigator's Remove button is redirected to the same confirmed delete used by the
        ' Delete key.
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        Return presenter.HasChanges()
    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        'pick up ID & Name of record 
        Dim RecordID As Guid = Guid.Empty
        Dim RecordName As String = String.Empty
        ' GetRecord fills both variables through ByRef parameters from the focused row.
        GetRecord(RecordID, RecordName)
        _baseMaintenance.ShowRelatedRecords(ApplicationEnums.MaintenanceTables.CustomListField, RecordID, RecordName, False)
    End Sub

    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)
        RecordID = CType(Me.GridView1.GetFocusedRowCellValue(Me.GridView1.Columns(IDField)), Guid)
        ' The display text is read here, while DeleteRecord reads the raw cell value for the name.
        RecordName = Me.GridView1.GetFocusedRowCellDisplayText(Me.GridView1.Columns(FieldName))
    End Sub
#End Region

    ''' <summary>
    ''' The set-only property supplies the lists offered by the ddCustomList editor.
    ''' </summary>
    Public WriteOnly Property CustomListList() As DevExpress.Xpo.XPCollection(Of vellaLix.Data.CustomList) Implements vellaLix.MPPresenter.ICustomListField.CustomListList
        Set(ByVal Value As DevExpress.Xpo.XPCollection(Of vellaLix.Data.CustomList))
            Me.ddCustomList.DataSource = Value
        End Set
    End Property

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return Me.GridView1
        End Get
    End Property

    ''' <summary>
    ''' Both checks always run, so a row can flag the name column and the list column at the same
    ''' time.
    ''' </summary>
    Private Sub GridView1_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)
        Dim colName As GridColumn = view.Columns(FieldName)
        Dim fieldItemText As String = CStr(view.GetRowCellValue(e.RowHandle, colName))
        If String.IsNullOrEmpty(fieldItemText) Then
            e.Valid = False
            view.SetColumnError(colName, "An List Field Name must be Entered")
        End If

        Dim colList As GridColumn = view.Columns("CustomListGUID")
        ' In VB a cell holding Nothing converts to Guid.Empty, so an unselected list is caught by
        ' the Guid.Empty comparison.
        Dim fieldList As Guid = CType(view.GetRowCellValue(e.RowHandle, colList), Guid)
        If IsNothing(fieldList) OrElse Guid.Empty.Equals(fieldList) Then
            e.Valid = False
            view.SetColumnError(colList, "A List must be Selected")
        End If

    End Sub

    Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' NoAction suppresses the grid's default error dialog. The invalid row stays focused and
        ' the column error icons show the reasons.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Besides turning the filter row on or off, each call applies the PowderBlue row colour with
    ''' even and odd row appearance, and clears any active filter.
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
