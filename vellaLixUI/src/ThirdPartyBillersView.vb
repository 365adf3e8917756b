' A user control that lists third-party biller client rows in a grid and carries out the host's
' maintenance-grid commands on them: add, commit, cancel, delete, print, export and related-record
' lookup. Assigning ThirdPartyList rebinds the binding source to the dataset's Client table.
' In-grid edits reach storage through EndEdit followed by presenter.Update. Detailed add and edit
' go through a separate ThirdPartyAddition dialog, and an OK result makes the presenter reload the
' list. The Delete key and the navigator Remove button both route into DeleteRecord, which checks
' referential integrity before marking the row deleted.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports vellaLix.MPPresenter


''' <summary>
''' Implemenatation of the User Control
''' </summary>
''' <remarks></remarks>
Public Class ThirdPartyBillersView
    Implements MPPresenter.IThirdParty, IMaintenanceControlGrid

    ''' <summary>
    ''' Host supplied to the constructor; it is used only to show the records that block a delete or
    ''' relate to the focused record.
    ''' </summary>
    Dim _baseMaintenance As IBaseMaintenance

    Private presenter As ThirdPartyPresenter

    '' Declare constants for field names
    Const IDField = "ClientGUID"
    Const FieldName = "FirstName"

    Public Sub New(ByVal BaseMaintenance As IBaseMaintenance)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must follow InitializeComponent, because MaintenanceGrid returns GridView1, which exists
        ' only after the designer code has run.
        Global.vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)

        'Start Presenter
        presenter = New ThirdPartyPresenter(Me)

        _baseMaintenance = BaseMaintenance

        ' Add any initialization after the InitializeComponent() call.
        With MaintenanceGridControl.EmbeddedNavigator.Buttons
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

    ''' <summary>
    ''' Adds a new record to the dataset
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew

        ' The new row goes into the table named by DataMember and stays an uncommitted edit until
        ' EndEdit is called.
        Me.ThirdPartyBillersBindingSource.AddNew()


    End Sub
    ''' <summary>
    ''' Checks whether the dataset has pending changes
    ''' </summary>
    ''' <remarks></remarks>
    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges

        ' Ending the edit first pushes a row still being edited into the DataSet, so an unfinished
        ' edit counts as a change; the cast requires that ThirdPartyList has already been
        ' assigned.
        Me.ThirdPartyBillersBindingSource.EndEdit()
        Return DirectCast(Me.ThirdPartyBillersBindingSource.DataSource, DataSet).HasChanges()
    End Function
    ''' <summary>
    ''' Commits additions to the dataset 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges

        ' EndEdit comes before Update so the row currently being edited is included in what the
        ' presenter saves.
        Me.ThirdPartyBillersBindingSource.EndEdit()
        presenter.Update()

    End Sub
    ''' <summary>
    ''' Cancels the addition of a row to the dataset
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel
        ' Only the binding source's current uncommitted edit is discarded; rows already ended stay
        ' changed in the dataset.
        Me.ThirdPartyBillersBindingSource.CancelEdit()
    End Sub
    Public Property ThirdPartyList As MPBF.ClientDetailsDataSet Implements IThirdParty.ThirdPartyList
        Get
            ' Reads go to the presenter's dataset rather than to the binding source's DataSource.
            Return presenter.ThirdPartyList
        End Get
        Set(ByVal value As MPBF.ClientDetailsDataSet)

            With Me.ThirdPartyBillersBindingSource

                ' Binding is suspended while DataSource and DataMember change separately, so the
                ' grid never binds to the half-set state between the two assignments; a Nothing
                ' value fails at value.Client.
                .SuspendBinding()

                .DataSource = value
                .DataMember = value.Client.TableName

                .ResumeBinding()
            End With

        End Set
    End Property
    Private Sub btnAddress_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnEdit.ButtonClick

        Dim Result As DialogResult
        Dim EditThirdParty As New ThirdPartyAddition
        ' The handler is attached to btnEdit, which CustomRowCellEdit assigns only to rows other
        ' than the new-item row, so the focused row has a stored ClientGUID to load.
        EditThirdParty.LoadThirdParty(CType(GridView1.GetFocusedRowCellValue(colClientGUID), System.Guid))
        Result = EditThirdParty.ShowDialog
        ' The dialog is disposed after its result is read, because forms shown with ShowDialog are
        ' not disposed when they close.
        EditThirdParty.Dispose()

        ' On OK, pending grid edits are saved and the list is reloaded so the dialog's changes
        ' appear; any other result discards the grid's current edit.
        If Result = DialogResult.OK Then
            Me.ApplyChanges()
            presenter.ReloadList()

        Else
            Me.ThirdPartyBillersBindingSource.CancelEdit()
        End If

    End Sub
    '' This code checks which button to display for the EditButton
    Private Sub GridView1_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles GridView1.CustomRowCellEdit

        Dim view As GridView = CType(sender, GridView)

        ' The column is matched by its control Name, not by its bound field.
        If e.Column.Name = "colAddressButton" Then
            If view.IsNewItemRow(e.RowHandle) Then
                e.RepositoryItem = Me.btnAddressDisabled
            Else
                e.RepositoryItem = Me.btnEdit
            End If

        End If

    End Sub
    ''' <summary>
    ''' Exports to Excel
    ''' </summary>
    ''' <param name="fileLocation"></param>
    ''' <remarks></remarks> 
    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport

        Const strMessage As String = "Third Party Export to Excel is limited to names only in this release - A future release will eport all details"

        Dim Result As DialogResult
        Result = XtraMessageBox.Show(strMessage, "Export to Excel", MessageBoxButtons.OKCancel)

        If Result = DialogResult.OK Then

            'Bind dropdown to gridcontrol - otherwise Text Das instead of value -

            MaintenanceGridControl.MainView = GridView2
            GridView2.BestFitColumns()
            MainForm.ExportReportToExcel(GridView2, _
            String.Format("Data Maintenance - 3rd Party Billers ({0})", _
                          Format(Date.Now, "yyyyMMdd")), Nothing)

            MaintenanceGridControl.MainView = GridView1

        End If

    End Sub
    ''' <summary>
    ''' Prints the Grid
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid

        Dim blnOK As Boolean
        ' The preview opens only when the grid control reports that printing is available;
        ' otherwise the user gets an information message.
        blnOK = MaintenanceGridControl.IsPrintingAvailable

        If blnOK = True Then
            MaintenanceGridControl.ShowPrintPreview()
        Else
            XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", _
             "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown

        ' Marking the key handled stops the grid's own delete, so removal always goes through the
        ' confirmation and integrity check.
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            e.Handled = True

        End If

    End Sub
    ''' <summary>
    ''' Makes sure there are no records in other tablets
    ''' related to this one 
    ''' </summary>
    ''' <param name="RecordID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks> 
    Public Function CanDeleteRecord(ByVal RecordID As System.Guid) As Boolean

        Dim maintenanceRefIntegrity As New MaintenanceReferentialIntegrity

        ' The check is delegated for the ThirdParty maintenance table and the given GUID.
        Return maintenanceRefIntegrity.OKToDelete(ApplicationEnums.MaintenanceTables.ThirdParty, RecordID)
    End Function
    ''' <summary>
    ''' Deletes the focused record from the dataset
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord

        Dim Result As DialogResult
        ' Nothing for a Guid is Guid.Empty.
        Dim RecordID As Guid = Nothing
        Dim RecordName As String

        'Confirm Delete
        Result = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)

        Select Case Result

            Case DialogResult.OK
                ' Both values come from the focused row through the field-name constants.
                RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), System.Guid)
                RecordName = CStr(Me.GridView1.GetFocusedRowCellValue(Me.GridView1.Columns(FieldName)))
                If CanDeleteRecord(RecordID) Then
                    Dim Record As MPBF.ClientDetailsDataSet.ClientRow = ThirdPartyList.Client.FindByClientGUID(RecordID)
                    ' The row is only marked Deleted, so HasChanges reports it until it is saved;
                    ' if no row matches the GUID, nothing happens.
                    If Record IsNot Nothing Then Record.Delete()
                Else
                    ' When related records exist, the row is kept and the host shows what
                    ' references it, using the row's raw FirstName value.
                    _baseMaintenance.ShowDeletionRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.ThirdParty, 
                                                                RecordID, 
                                                                RecordName, 
                                                                False)
                End If

            ' With OKCancel buttons only these two results can occur.
            Case DialogResult.Cancel
                Exit Sub
        End Select

    End Sub
    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles MaintenanceGridControl.EmbeddedNavigator.ButtonClick

        ' The navigator's built-in remove is replaced by the confirmed delete path.
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            e.Handled = True

        End If

    End Sub
    Private Sub btnAddThirdParty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddThirdParty.Click

        Dim AddingThirdParty As New ThirdPartyAddition
        AddingThirdParty.StartPosition = FormStartPosition.CenterScreen

        ' Unlike the edit path, no ApplyChanges runs here; on OK the list is simply reloaded so
        ' the new biller appears.
        If AddingThirdParty.ShowDialog = Windows.Forms.DialogResult.OK Then
            presenter.ReloadList()
        End If
        AddingThirdParty.Dispose()

    End Sub

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords

        Dim RecordID As Guid = Guid.Empty
        Dim RecordName As String = String.Empty

        ' GetRecord fills both values by reference from the focused row.
        GetRecord(RecordID, RecordName)
        _baseMaintenance.ShowRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.ThirdParty,
                                            RecordID,
                                            RecordName, 
                                            False)


    End Sub
    Private Sub GetRecord(ByRef RecordID As System.Guid, ByRef RecordName As String)

        RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), System.Guid)
        ' The display text is used here, whereas DeleteRecord uses the raw cell value.
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))

    End Sub

    Public ReadOnly Property MaintenanceGrid As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return Me.GridView1
        End Get
    End Property
    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow

        '---------------------- SOURCE: http://www.devexpress.com/Support/Center/Example/Details/E2233

        Me.GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow

        'The AutoFilterRow may contain conditions, that are not 
        'specified in the View's ActiveFilterString, if you need 
        'to reset this, use ColumnView.ActiveFilter.Clear() method.
        Me.GridView1.Appearance.Row.BackColor = System.Drawing.Color.PowderBlue
        ' Without UseBackColor the BackColor set above would be ignored.
        Me.GridView1.Appearance.Row.Options.UseBackColor = True
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        ' Clearing the active filter drops any conditions typed into the auto-filter row when it
        ' is toggled.
        Me.GridView1.ActiveFilter.Clear()

    End Sub

End Class
