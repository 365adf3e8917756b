' Hosts one maintenance list editor at a time inside a panel, chosen by a string key, and routes
' save, cancel, print, export, auto-filter and related-record requests to whichever editor is
' loaded. SetControl is the entry point: it saves the current editor's grid layout and offers to
' save pending edits, then LoadControl builds the new editor and RestoreGridLayout reloads that
' editor's stored layout from the registry. The field ctl holds the loaded editor and is shared by
' the action handlers. activeMaintenanceControl names the registry subkey for its layout. Closing
' the form repeats the save-layout and unsaved-changes prompt, and answering Cancel keeps the form
' open.
Option Explicit On
Option Strict On
Imports MPBF.Deklarit
Imports vellaLix.MPPresenter
Imports MPBF.Deklarit.MPExceptions
Imports vellaLix.MPPresenter.ApplicationEnums
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports vellaLix.Data
Imports MPBF.Deklarit.MPExceptions.InvalidDeleteException
#Region "Regions views"

#End Region
Public Class BaseMaintenance
    Implements IBaseMaintenance
#Region "Variables"
    ''' <summary>
    ''' Created in the Load handler with this form passed in.
    ''' </summary>
    Private basePresenter As BaseMaintenancePresenter
    ''' <summary>
    ''' Key of the editor last requested through SetControl; it is appended to regLayoutLocation so
    ''' each editor keeps its own stored layout.
    ''' </summary>
    Dim activeMaintenanceControl As String
    ''' <summary>
    ''' The currently loaded editor. It is Nothing before the first load, and also after LoadControl
    ''' meets an unknown key or a failed permission check.
    ''' </summary>
    Dim ctl As IMaintenanceControlGrid
    Dim maintenanceDataset As DataSet
    ''' <summary>
    ''' Ends with a backslash so the editor key can be appended directly, e.g. this path plus
    ''' "FoodView" gives a subkey ending in maintenance\FoodView.
    ''' </summary>
    Private Const regLayoutLocation As String = "Software\symeLin\vellaLix\layouts\maintenance\"
    Private currentSelectedItem As Integer
    ''' <summary>
    ''' Backing field for ShowAutoFilterRow.
    ''' </summary>
    Private _showAutoFilterRow As Boolean

#End Region
#Region "Form logic"
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Shared helper that holds no instance state and passes the grid to the main form's routine.
    ''' </summary>
    Public Shared Sub ShowFindPanelAndDisableFilters(ByVal theGrid As GridView)
        MainForm.GridShowFindPanelAndDisableFilters(theGrid)

    End Sub

    ''' <summary>
    ''' With no editor loaded, the form closes without saving a layout or prompting. The layout is
    ''' saved before the prompt, so it is kept even when the user cancels the close. Yes applies the
    ''' edits, No lets the form close without applying them, and Cancel sets e.Cancel to keep the
    ''' form open.
    ''' </summary>
    Private Sub BaseMaintenance_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsNothing(ctl) Then
            Exit Sub
        End If

        SaveGridLayout()
        If ctl.HasChanges Then
            Dim resp As DialogResult
            resp = XtraMessageBox.Show("Save changes?", "Unsaved changes in list", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            Select Case resp
                Case Windows.Forms.DialogResult.Yes
                    ApplyChanges()
                Case Windows.Forms.DialogResult.No
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If


    End Sub


    ''' <summary>
    ''' Creates the presenter for this form and sets the tooltip text shown on the record
    ''' navigator's buttons.
    ''' </summary>
    Private Sub BaseMaintenance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        basePresenter = New BaseMaintenancePresenter(Me)

        With DataNavigator1.Buttons
            .Remove.Hint = "Delete"
            .Append.Hint = "Add"
            .Next.Hint = "Next"
            .Prev.Hint = "Previous"
            .CancelEdit.Hint = "Cancel changes"
            .EndEdit.Hint = "Save"
            .First.Hint = "First record"
            .Last.Hint = "Last record"
        End With


    End Sub
    ''' <summary>
    ''' Maps a key string to a new editor instance and header icon, then docks the editor in the
    ''' panel and sets grid defaults. The previous editor is removed and ctl is cleared first. As a
    ''' result, any early exit below leaves an empty panel and ctl as Nothing.
    ''' </summary>
    Private Sub LoadControl(ByVal MaintenanceControl As String)
        'clear any previous controls from the panel
        RemoveExistingUserControl()
        ctl = Nothing


        Select Case MaintenanceControl
            Case "AccountView"
                ctl = New AccountView(Me)
                icoMaintenance.Image = My.Resources.Backup16
            Case "ItemsView"
                ' Some editors first ask the main form whether the user may open them. If not, the
                ' method returns with no editor loaded.
                If Not CType(My.Application.OpenForms("MainForm"), MainForm).PermittedToRun(1015, False) Then Exit Sub
                ctl = New ItemsView(Me)
                icoMaintenance.Image = My.Resources.accounting_24
            Case "TitlesView"
                ctl = New TitlesView(Me)
                icoMaintenance.Image = My.Resources.sphere_24

            Case "FoodView"
                ' The three food editors are constructed without a reference back to this form,
                ' unlike most others.
                ctl = New FoodView
                icoMaintenance.Image = My.Resources.cookies_24
            Case "FoodCategorysView"
                ctl = New FoodCategorysView
                icoMaintenance.Image = My.Resources.cookies_info_24
            Case "FoodGroupsView"
                ctl = New FoodGroupsView
                icoMaintenance.Image = My.Resources.cookies_level_24
            Case "ReferrersMainView"
                If Not CType(My.Application.OpenForms("MainForm"), MainForm).PermittedToRun(1021, False) Then Exit Sub
                ctl = New ReferrersMainView(Me)
                icoMaintenance.Image = My.Resources.execute_24
            Case "ReferralSourceView"
                ctl = New ReferralSourceView(Me)
                icoMaintenance.Image = My.Resources.execute_24
            Case "HealthFundView"
                ctl = New HealthFundView(Me)
                icoMaintenance.Image = My.Resources.nurse_24

            Case "ReferralReasonView"
                ctl = New ReferralReasonView(Me)
                icoMaintenance.Image = My.Resources.execute_info_24

            Case "SupplementsView"
                ctl = New SupplementsView(Me)
                icoMaintenance.Image = My.Resources.fix_24

            Case "MedicalConditionsView"
                ctl = New MedicalConditionsView(Me)
                icoMaintenance.Image = My.Resources.band_aid_24

            Case "MeetingTypeView"
                ctl = New MeetingTypeView(Me)
                icoMaintenance.Image = My.Resources.conciliation_info_24
            Case "PhoneTypesView"
                ctl = New PhoneTypesView(Me)
                icoMaintenance.Image = My.Resources.commutator_info_24
            Case "PaymentTypesView"
                ctl = New PaymentTypesView(Me)
                icoMaintenance.Image = My.Resources.payment_info_24
            Case "StateRegionView"
                ctl = New StateRegionView(Me)
                icoMaintenance.Image = My.Resources.Region_24

            Case "OccupationsView"
                ctl = New OccupationsView(Me)
                icoMaintenance.Image = My.Resources.labor_24

            Case "PostcodesView"
                ctl = New PostcodesView(Me)
                icoMaintenance.Image = My.Resources.mail_next_24


            Case "MedicationsView"
                ctl = New MedicationsView(Me)
                icoMaintenance.Image = My.Resources.quarantine_24
            Case "CancellationReasonView"
                ctl = New CancellationReasonView(Me)
                icoMaintenance.Image = My.Resources.cancel_24
            Case "ThirdPartyBillersView"
                ctl = New ThirdPartyBillersView(Me)
                icoMaintenance.Image = My.Resources.group_info_24

            Case "EthnicityView"
                ctl = New EthnicityView(Me)
                icoMaintenance.Image = My.Resources.world_24
            Case "BenefitTypesView"
                ctl = New BenefitTypesView(Me)
                icoMaintenance.Image = My.Resources.provider_24

            Case "MaritalStatusView"
                ctl = New MaritalStatusView(Me)
                icoMaintenance.Image = My.Resources.conciliation_24

            Case "CategoryExpensesView"
                ctl = New CategoryExpensesView(Me)
                icoMaintenance.Image = My.Resources.document_config_24
            Case "CustomListView"
                ctl = New CustomListView(Me)
                icoMaintenance.Image = My.Resources.provider_24
            Case "CustomListItemView"
                ctl = New CustomListItemView(Me)
                icoMaintenance.Image = My.Resources.provider_24
            Case "CustomListFieldView"
                ctl = New CustomListFieldView(Me)
                icoMaintenance.Image = My.Resources.provider_24

            Case "GSTCodeView"
                ctl = New GSTCodeView(Me)
                icoMaintenance.Image = My.Resources.calculator_config_24

            Case "ClientBulkEditView"
                ctl = New ClientBulkEditView(Me)
                icoMaintenance.Image = My.Resources.BulkEdit_24

            Case "SnippetsView"
                ctl = New SnippetsView(Me)
                icoMaintenance.Image = My.Resources.document_write_24


            Case "ReportsView"
                ctl = New ReportsView(Me)
                icoMaintenance.Image = My.Resources.spread_sheet_24


            Case "TaskTemplatesView"
                If Not CType(My.Application.OpenForms("MainForm"), MainForm).PermittedToRun(1024, False) Then Exit Sub
                ' The key "TaskTemplatesView" creates the class TaskTemplateView.
                ctl = New TaskTemplateView(Me)
                icoMaintenance.Image = My.Resources.cabinet_24


            ' An unrecognised key loads nothing.
            Case Else : Exit Sub
        End Select
        ' The cast requires every editor type above to be a UserControl as well as an
        ' IMaintenanceControlGrid.
        DirectCast(ctl, UserControl).Dock = DockStyle.Fill
        PanelControl1.Controls.Add(DirectCast(ctl, UserControl))
        ' ThirdPartyBillersView and ReferrersMainView are left with their own grid settings.
        If MaintenanceControl <> "ThirdPartyBillersView" Then
            If MaintenanceControl = "ReferrersMainView" Then Exit Sub
            Try
                ' Expects a child control named MaintenanceGridControl whose first view is a
                ' GridView. If it is missing, or the grid has fewer than two columns, the empty
                ' Catch skips the remaining defaults. In SetControl these defaults are set before
                ' the stored layout is restored.
                Dim tempGrid As GridView = DirectCast(DirectCast(DirectCast(ctl, UserControl).Controls("MaintenanceGridControl"), DevExpress.XtraGrid.GridControl).Views(0), GridView)
                ' New rows are entered at the top of the grid, except in the bulk-edit editor,
                ' which has no new-item row.
                If MaintenanceControl <> "ClientBulkEditView" Then
                    tempgrid.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
                Else
                    tempGrid.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
                End If

                tempgrid.OptionsView.ShowGroupPanel = False
                ' The second column (index 1) sorts ascending by its displayed text rather than
                ' its underlying value.
                tempGrid.Columns(1).SortMode = DevExpress.XtraGrid.ColumnSortMode.DisplayText
                tempGrid.Columns(1).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending



            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Switches the panel to the editor named by the item's AppComponent. Before switching, the
    ''' current editor's layout is saved and the user may save, discard or cancel pending edits.
    ''' Cancel leaves the current editor in place. If the item is Nothing, only the save and prompt
    ''' steps run.
    ''' </summary>
    Public Sub SetControl(ByVal MaintenanceItm As MaintenanceItems)
        If Not (ctl Is Nothing) Then
            SaveGridLayout()
            If ctl.HasChanges Then
                Dim resp As DialogResult
                resp = XtraMessageBox.Show("Save changes?", "Unsaved changes in list", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                Select Case resp
                    Case Windows.Forms.DialogResult.Yes
                        ApplyChanges()
                    Case Windows.Forms.DialogResult.No
                    Case Windows.Forms.DialogResult.Cancel
                        Exit Sub
                End Select
            End If
        End If

        If Not IsNothing(MaintenanceItm) Then
            lblTitle.Text = MaintenanceItm.MaintenanceItemDescription
            lblDescription.Text = MaintenanceItm.MaintenanceItemDescriptionLong
            activeMaintenanceControl = MaintenanceItm.AppComponent
            LoadControl(activeMaintenanceControl)
            ' If LoadControl left ctl as Nothing, the restore fails inside its own Try and the
            ' panel stays empty.
            RestoreGridLayout()

        End If
    End Sub

    ''' <summary>
    ''' The loop variable ctl is local and shadows the field, so the field is not touched here;
    ''' LoadControl clears it. The loop casts each child to UserControl, so every child of the panel
    ''' is expected to be one. Each child is removed from the panel and then disposed.
    ''' </summary>
    Private Sub RemoveExistingUserControl()
        For Each ctl As UserControl In PanelControl1.Controls
            PanelControl1.Controls.Remove(ctl)
            ctl.Dispose()
        Next

    End Sub
#End Region
#Region "Layout"
    ''' <summary>
    ''' Stores all column and view options plus appearance under the active editor's subkey. Nothing
    ''' is stored when no editor is loaded.
    ''' </summary>
    Private Sub SaveGridLayout()
        If IsNothing(ctl) Then Exit Sub
        Dim regFullLayoutLocation As String = regLayoutLocation + activeMaintenanceControl
        Dim layoutOptions As DevExpress.Utils.OptionsLayoutGrid = New DevExpress.Utils.OptionsLayoutGrid
        layoutOptions.Columns.StoreAllOptions = True
        layoutOptions.Columns.StoreAppearance = True
        layoutOptions.StoreAllOptions = True
        layoutOptions.StoreAppearance = True
        ctl.MaintenanceGrid.SaveLayoutToRegistry(regFullLayoutLocation, layoutOptions)
    End Sub
    ''' <summary>
    ''' Any failure, such as no stored layout yet or no editor loaded, keeps the layout LoadControl
    ''' built. In that case the auto-filter line is also skipped.
    ''' </summary>
    Private Sub RestoreGridLayout()
        Try
            Dim regFullLayoutLocation As String = regLayoutLocation + activeMaintenanceControl

            ctl.MaintenanceGrid.RestoreLayoutFromRegistry(regFullLayoutLocation)
            ' Runs after the restore, so the checkbox state takes precedence over any auto-filter
            ' row setting held in the stored layout.
            ShowAutoFilterRow = chkAutofilter.Checked

        Catch ex As Exception
            'begin with fresh layout
        End Try

    End Sub
#End Region

#Region "Actions"

#Region "Buttoning"


    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ApplyChanges()
    End Sub
    ''' <summary>
    ''' Discards the editor's pending edits and then closes the form; FormClosing still runs its own
    ''' layout save and prompt.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'cancel all unsaved changes
        If Not IsNothing(ctl) Then ctl.Cancel()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Applies the edits and then closes; the close goes through FormClosing.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ApplyChanges()
        Me.Close()

    End Sub
    ''' <summary>
    ''' Saves through the editor and then asks the main form to synchronise the Maintenance scope
    ''' group. An InvalidDeleteException from the save skips the sync and shows the database's
    ''' message instead. Any other exception propagates to the button or closing handler that called
    ''' this.
    ''' </summary>
    Private Sub ApplyChanges()
        If IsNothing(ctl) Then Exit Sub
        Try
            ctl.ApplyChanges()
            CType(My.Application.OpenForms("MainForm"), MainForm).SyncGroup(MPSync.MPSync.ScopeGroup.Maintenance)
        Catch ex As Deklarit.InvalidDeleteException
            XtraMessageBox.Show("Cannot delete a record that is in use within the Database" & vbCrLf & vbCrLf _
                                 & "The database returned the following message" & vbCrLf & ex.Message _
                                  , "Error Deleting Record", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

#End Region
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        ' Only runs when an editor is loaded.
        If Not IsNothing(ctl) Then ctl.ExcelExport("")
    End Sub

    ''' <summary>
    ''' The print button does not check for a loaded editor. Any exception is shown to the user,
    ''' including the one raised when ctl is Nothing.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Try
            ctl.PrintGrid()
        Catch ex As Exception
            XtraMessageBox.Show("Error printing list: " & vbCrLf & ex.Message, "Printing error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Guid-keyed variant used when a delete is refused because of linked records. Only a Yes
    ''' answer opens the linked-records dialog, through the Guid overload of ShowRelatedRecords.
    ''' </summary>
    Public Sub ShowDeletionRelatedRecords(ByVal Table As MaintenanceTables, ByVal RecordID As Guid, ByVal RecordName As String, Optional ByVal SecondTableToDelete As Boolean = False) Implements IBaseMaintenance.ShowDeletionRelatedRecords

        Dim resp As DialogResult

        resp = XtraMessageBox.Show("The record you are attempting to delete is linked to other existing Records." & vbCrLf & _
            "It cannot be removed until those links are removed or changed." & vbCrLf + "Do you want to see a list of the linked records?", _
            "Linked records in database", MessageBoxButtons.YesNo, MessageBoxIcon.Error)


        If resp = Windows.Forms.DialogResult.Yes Then
            ShowRelatedRecords(Table, RecordID, RecordName, SecondTableToDelete)
        End If


    End Sub

    ''' <summary>
    ''' Integer-keyed variant, where 0 counts as no selection. Otherwise a RelatedRecords dialog is
    ''' shown modally, centred on screen and owned by this form.
    ''' </summary>
    Public Sub ShowRelatedRecords(ByVal Table As MaintenanceTables, ByVal IntRecordID As Integer, ByVal RecordName As String, Optional ByVal SecondTableToCheck As Boolean = False) Implements IBaseMaintenance.ShowRelatedRecords
        If IntRecordID = 0 Then
            XtraMessageBox.Show("No record selected")
            Exit Sub
        End If

        Dim lnk As New RelatedRecords(Table, IntRecordID, RecordName, SecondTableToCheck)
        lnk.StartPosition = FormStartPosition.CenterScreen

        lnk.ShowDialog(Me)
        lnk.Activate()

    End Sub

    ''' <summary>
    ''' Integer-keyed twin of the Guid overload above. Both are kept so the interface can be called
    ''' with either key type.
    ''' </summary>
    Public Sub ShowDeletionRelatedRecords(ByVal Table As MaintenanceTables, ByVal RecordID As Integer, ByVal RecordName As String, Optional ByVal SecondTableToDelete As Boolean = False) Implements IBaseMaintenance.ShowDeletionRelatedRecords

        Dim resp As DialogResult

        resp = XtraMessageBox.Show("The record you are attempting to delete is linked to other existing Records." & vbCrLf & _
            "It cannot be removed until those links are removed or changed." & vbCrLf + "Do you want to see a list of the linked records?", _
            "Linked records in database", MessageBoxButtons.YesNo, MessageBoxIcon.Error)


        If resp = Windows.Forms.DialogResult.Yes Then
            ShowRelatedRecords(Table, RecordID, RecordName, SecondTableToDelete)
        End If


    End Sub

    ''' <summary>
    ''' Guid.Empty counts as no selection. Otherwise it behaves like the Integer overload.
    ''' </summary>
    Public Sub ShowRelatedRecords(ByVal Table As MaintenanceTables, ByVal RecordID As Guid, ByVal RecordName As String, Optional ByVal SecondTableToCheck As Boolean = False) Implements IBaseMaintenance.ShowRelatedRecords
        If RecordID = Guid.Empty Then
            XtraMessageBox.Show("No record selected")
            Exit Sub
        End If

        Dim lnk As New RelatedRecords(Table, RecordID, RecordName, SecondTableToCheck)
        lnk.StartPosition = FormStartPosition.CenterScreen

        lnk.ShowDialog(Me)
        lnk.Activate()

    End Sub
    Private Sub btnRelatedRecords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelatedRecords.Click
        ' The loaded editor decides which record to show links for.
        If Not IsNothing(ctl) Then ctl.ShowRelatedRecords()
    End Sub

    Private Sub chkAutofilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutofilter.CheckedChanged
        ' Goes through the property so the loaded editor is updated as well as the stored value.
        ShowAutoFilterRow = chkAutofilter.Checked
    End Sub

    ''' <summary>
    ''' The stored value is kept even with no editor loaded. A newly loaded editor takes its setting
    ''' from the checkbox in RestoreGridLayout, not from this field.
    ''' </summary>
    Public Property ShowAutoFilterRow As Boolean Implements IBaseMaintenance.ShowAutoFilterRow
        Get
            Return _showAutoFilterRow
        End Get
        Set(ByVal value As Boolean)
            ' The setter passes the value straight to ctl when a list control is loaded.
            _showAutoFilterRow = value
            If Not IsNothing(ctl) Then ctl.SetAutoFilterRow(value)
        End Set
    End Property

#End Region

End Class
