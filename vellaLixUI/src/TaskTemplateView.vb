' Provides the grid screen for maintaining task templates, bound to an XPO collection that
' TaskTemplatePresenter, created here with this view, supplies through TaskTemplateList. The host
' calls ApplyChanges, which passes to presenter.Update, and HasChanges, which asks the presenter.
' Deletes from the Delete key or the navigator Remove button go through a confirmation and a
' referential integrity check before the presenter deletes the focused item. Row validation
' rejects a blank name. A button editor either copies a chosen file into a Resources folder under
' the local document folder and stores its name on the focused row, or opens the stored resource.
Option Strict On
Option Explicit On
Option Infer Off

Imports vellaLix.MPPresenter
Imports vellaLix.MPPresenter.ApplicationEnums
Imports DevExpress.Xpo
Imports DevExpress.XtraGrid.Views.Grid
Imports MPLicense
Public Class TaskTemplateView
    Implements ITaskTemplate
    Implements IMaintenanceControlGrid

    ''' <summary>
    ''' Host maintenance form, used to show the dialogs listing records that refer to a template.
    ''' </summary>
    Private _baseMaintenance As IBaseMaintenance
    Private presenter As TaskTemplatePresenter

    ''' <summary>
    ''' Collection currently bound to the grid, kept so the property getter can return it.
    ''' </summary>
    Private _editedList As XPCollection(Of Data.TaskTemplate)
    ''' <summary>
    ''' Field names used to read the ID and name from the focused row; they must match the grid
    ''' column field names.
    ''' </summary>
    Private Const IDField As String = "TaskTemplateGUID"
    Private Const FieldName As String = "Name"

    Public Sub New(ByVal BaseMaintenance As IBaseMaintenance)
        InitializeComponent()
        ' Routes navigator clicks through DeleteRecord so Remove gets the confirmation and
        ' integrity check instead of the grid's own removal.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick
        Global.vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(MaintenanceGrid)
        presenter = New TaskTemplatePresenter(Me)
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

    Public Property TaskTemplateList() As XPCollection(Of Data.TaskTemplate) Implements ITaskTemplate.TaskTemplateList
        Set(ByVal value As XPCollection(Of Data.TaskTemplate))
            ' The collection is stored before binding so the getter returns the same instance the
            ' grid shows.
            _editedList = value
            With MaintenanceGridControl
                ' Clearing DataMember makes the grid bind to the collection itself rather than to
                ' a member of it.
                .DataMember = ""
                .DataSource = _editedList
            End With
            ' Columns are re-fitted after each rebinding so their widths suit the newly loaded
            ' rows.
            gvTaskTemplate.BestFitColumns()
        End Set
        Get
            TaskTemplateList = _editedList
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
        gvTaskTemplate.ExportToXls(fileLocation)
    End Sub

    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        ' The preview is shown only when the grid reports printing is available; otherwise the
        ' user is told and nothing is printed.
        If MaintenanceGridControl.IsPrintingAvailable Then
            MaintenanceGridControl.ShowPrintPreview()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub gvTaskTemplate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gvTaskTemplate.KeyDown
        ' Setting Handled stops the grid from also processing the Delete key after the
        ' confirmation path has run.
        If e.KeyCode = Keys.Delete Then
            Me.DeleteRecord()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Asks MaintenanceReferentialIntegrity whether the template with this ID may be removed; a
    ''' False result sends DeleteRecord to the related-records dialog instead.
    ''' </summary>
    Public Function CanDeleteRecord(ByVal RecordID As System.Guid) As Boolean Implements ITaskTemplate.CanDeleteRecord
        Dim RefInt As New MaintenanceReferentialIntegrity
        Return RefInt.OKToDelete(MaintenanceTables.TaskTemplate, RecordID)
    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        Select Case DevExpress.XtraEditors.XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
            Case Windows.Forms.DialogResult.OK
                ' ID and raw name are read from the focused row before the check; the name is only
                ' needed for the related-records dialog.
                Dim recordID As Guid = CType(gvTaskTemplate.GetFocusedRowCellValue(gvTaskTemplate.Columns.Item(IDField)), Guid)
                Dim name As String = CType(gvTaskTemplate.GetFocusedRowCellValue(gvTaskTemplate.Columns.Item(FieldName)), String)
                If CanDeleteRecord(recordID) Then
                    Dim view As DevExpress.XtraGrid.GridControl = gvTaskTemplate.GridControl
                    ' The object to delete is the binding manager's Current item for the grid's
                    ' data source, not a lookup by the ID read above.
                    Dim manager As BindingManagerBase = view.BindingContext.Item(view.FocusedView.DataSource)
                    Dim currentItem As Data.TaskTemplate = CType(manager.Current, Data.TaskTemplate)
                    If Not IsNothing(currentItem) Then
                        presenter.Delete(currentItem)
                    End If
                Else
                    ' When the template is still referenced, nothing is deleted and the referring
                    ' records are shown instead.
                    _baseMaintenance.ShowDeletionRelatedRecords(MaintenanceTables.TaskTemplate, recordID, name, False)
                End If
            Case Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        ' Only Remove is intercepted; every other navigator button keeps its default behaviour.
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            Me.DeleteRecord()
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        Return presenter.HasChanges()
    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        ' Initialised because both are passed ByRef to GetRecord, which overwrites them from the
        ' focused row.
        Dim RecordID As Guid = Guid.Empty
        Dim RecordName As String = String.Empty
        GetRecord(RecordID, RecordName)
        _baseMaintenance.ShowRelatedRecords(MaintenanceTables.TaskTemplate, RecordID, RecordName, False)
    End Sub

    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)
        RecordID = CType(gvTaskTemplate.GetFocusedRowCellValue(gvTaskTemplate.Columns.Item(IDField)), Guid)
        ' Uses the display text for the name, unlike DeleteRecord, which reads the raw cell value.
        RecordName = gvTaskTemplate.GetFocusedRowCellDisplayText(gvTaskTemplate.Columns.Item(FieldName))
    End Sub

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return gvTaskTemplate
        End Get
    End Property

    ''' <summary>
    ''' Fails a row whose name is Nothing or empty and marks the name column; for example, a new row
    ''' left blank cannot be committed.
    ''' </summary>
    Private Sub gvTaskTemplate_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvTaskTemplate.ValidateRow
        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = DirectCast(sender, DevExpress.XtraGrid.Views.Base.ColumnView)
        Dim nameColumn As DevExpress.XtraGrid.Columns.GridColumn = view.Columns.Item(FieldName)
        Dim name As String = CType(view.GetRowCellValue(e.RowHandle, nameColumn), String)
        If String.IsNullOrEmpty(name) Then
            e.Valid = False
            view.SetColumnError(nameColumn, "A  Name must be Entered")
        End If
    End Sub

    Private Sub gvTaskTemplate_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvTaskTemplate.InvalidRowException
        ' NoAction suppresses the grid's default error dialog, so the column error set in
        ' ValidateRow is the only indication.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Besides toggling the filter row, each call reapplies the row colours and clears any active
    ''' filter.
    ''' </summary>
    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        gvTaskTemplate.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        gvTaskTemplate.Appearance.Row.BackColor = System.Drawing.Color.PowderBlue
        gvTaskTemplate.Appearance.Row.Options.UseBackColor = True
        gvTaskTemplate.OptionsView.EnableAppearanceEvenRow = True
        gvTaskTemplate.OptionsView.EnableAppearanceOddRow = True
        gvTaskTemplate.ActiveFilter.Clear()

    End Sub

    Private ReadOnly Property LastUsedFolder() As String
        Get
            ' Falls back to My Documents when the registry value is missing or empty.
            Dim LUF As String = MPLicense.Config.GetRegistryValue("LastUsedFolder")
            If String.IsNullOrEmpty(LUF) = True Then
                Return My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Else
                Return LUF
            End If
        End Get
    End Property

    Private Sub repoFilenameBE_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repoFilenameBE.ButtonClick
        ' Button 0 picks and copies a file; button 1 opens the file already recorded on the row.
        Select Case e.Button.Index
            Case 0

                With OpenFileDialog1
                    .InitialDirectory = LastUsedFolder
                    .Multiselect = False
                    .FileName = ""
                    .Filter = "All files (*.*)|*.*"
                    .Title = "Please select a file..."
                    .SupportMultiDottedExtensions = False
                    .ShowReadOnly = False
                    .ShowHelp = False
                    ' Proceeds only when the user confirmed the dialog and a file name came back.
                    If .ShowDialog() = System.Windows.Forms.DialogResult.OK And .FileName <> "" Then
                        ' Remembers the chosen file's folder so the next dialog opens there
                        ' through LastUsedFolder.
                        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\symeLin\vellaLix", "LastUsedFolder", "" & My.Computer.FileSystem.GetFileInfo(.FileName).DirectoryName)

                        ' Target path is the Resources folder plus the source file name, e.g.
                        ' choosing C:\Docs\guide.pdf gives
                        ' <LocalDocumentFolder>\Resources\guide.pdf.
                        CType(sender, DevExpress.XtraEditors.ButtonEdit).Text = String.Format("{0}\{1}\{2}", My.Application.LANNEVEL.LocalDocumentFolder, "Resources", System.IO.Path.GetFileName(.FileName))
                        '******* Ensure Direcvtory exists ******
                        If Not IO.Directory.Exists(String.Format("{0}\{1}", My.Application.LANNEVEL.LocalDocumentFolder, "Resources")) Then
                            IO.Directory.CreateDirectory(String.Format("{0}\{1}", My.Application.LANNEVEL.LocalDocumentFolder, "Resources"))
                        End If
                        Try
                            ' The FileName cell is set only after the copy succeeds; on failure
                            ' the editor text is cleared and the row keeps its previous value.
                            FileCopy(.FileName, CType(sender, DevExpress.XtraEditors.ButtonEdit).Text)
                            Me.gvTaskTemplate.SetRowCellValue(gvTaskTemplate.FocusedRowHandle, "FileName", IO.Path.GetFileName(.FileName))
                        Catch ex As Exception
                            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "File cannot be copied", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            CType(sender, DevExpress.XtraEditors.ButtonEdit).Text = ""
                        End Try
                    End If
                End With

            Case 1
                ' Convert.ToString turns a null cell into an empty string, so rows with no
                ' recorded file are skipped.
                Dim resourceFileName As String = Convert.ToString(gvTaskTemplate.GetFocusedRowCellValue("FileName"))
                If Not String.IsNullOrEmpty(resourceFileName) Then
                    DocumentManagement.OpenEditResource(resourceFileName, Nothing)
                End If

        End Select
    End Sub

End Class
