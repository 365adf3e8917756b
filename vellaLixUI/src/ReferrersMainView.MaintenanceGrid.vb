' Manages referrer records in an editable grid with a detail layout. The rows come from an XPO
' collection bound through ReferrersBindingSource, and lookup editors are filled from typed
' datasets that arrive through the IReferrers write-only properties. Edits are saved by first
' calling EndEdit on the binding source and then presenter.Update. Deletion asks for confirmation
' and runs a referential integrity check. It then either deletes the looked-up object or shows the
' blocking related records through _baseMaintenance. The constructor creates the presenter with
' this view and stores the base maintenance object that the delete and related-records paths use
' later.
Imports vellaLix.MPPresenter
Imports vellaLix.MPBF
Imports vellaLix.Data
Imports vellaLix.Utilities.XtraExportHelper
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class ReferrersMainView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IReferrers, IMaintenanceControlGrid


    ''' <summary>
    ''' Binding is suspended while DataSource and DataMember change together, so bound controls do
    ''' not refresh against a half-set source. DataMember picks the Titles table out of the dataset.
    ''' </summary>
    Public WriteOnly Property TitlesList As TitlesDataSet Implements MPPresenter.IReferrers.TitlesList
        Set(ByVal value As TitlesDataSet)
            With Me.TitlesBindingSource
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.Titles.TableName()
                .ResumeBinding()
            End With

        End Set
    End Property

    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew
        ' Adds the item through the binding source, so the grid and the detail layout both move to
        ' it.
        Me.ReferrersBindingSource.AddNew()
    End Sub

    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges
        ' EndEdit must come first so the row being edited is pushed into its object. Without it,
        ' the last typed value would be left out of the save.
        Me.ReferrersBindingSource.EndEdit()
        Me.presenter.Update()
    End Sub

    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel
        ' Discards only the uncommitted edit on the current item. Changes already saved by Update
        ' stay in place.
        Me.ReferrersBindingSource.CancelEdit()
    End Sub

    ''' <summary>
    ''' The getter returns the presenter's collection, not the binding source's DataSource. The
    ''' address dialog and DeleteRecord work on that collection.
    ''' </summary>
    Public Property ReferrersList As DevExpress.Xpo.XPCollection(Of Data.Referrers) Implements MPPresenter.IReferrers.ReferrersList
        Get
            Return presenter.ReferrersList
        End Get
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of Data.Referrers))
            With Me.ReferrersBindingSource
                .SuspendBinding()
                .DataSource = value
                .ResumeBinding()
            End With

        End Set
    End Property

    ''' <summary>
    ''' Any pending edit is committed and saved before the dialog opens. The name check catches
    ''' a missing or empty last name, and it runs after that save.
    ''' </summary>
    Private Sub btnAddress_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnAddress.ButtonClick
        Me.ReferrersBindingSource.EndEdit()
        Me.presenter.Update()

        If String.IsNullOrEmpty(Convert.ToString(Me.GridView1.GetFocusedRowCellValue("ReferrerLastName"))) Then
            XtraMessageBox.Show("Please enter the Referrers Name before adding an Address", "No Name Entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The dialog gets the whole collection and the focused row's ID value. OK commits and
        ' saves again, while any other result cancels the pending edit. Using disposes the dialog
        ' in both cases.
        Using dlgReferrersAddressView As New ReferrersAddressView(Me.ReferrersList, Me.GridView1.GetFocusedRowCellValue(IDField))
            If dlgReferrersAddressView.ShowDialog() = DialogResult.OK Then
                Me.ReferrersBindingSource.EndEdit()
                Me.presenter.Update()
            Else
                Me.ReferrersBindingSource.CancelEdit()
            End If
        End Using
    End Sub


    Private Sub GridView1_CustomRowCellEdit(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles GridView1.CustomRowCellEdit

        Dim View As GridView = sender
        If e.Column.Name = "colAddressButton" Then
            ' Neither the new-item row nor the auto-filter row is an existing record, so both get
            ' the disabled button variant and no address dialog can open for them.
            If View.IsNewItemRow(e.RowHandle) OrElse View.IsFilterRow(e.RowHandle) Then
                e.RepositoryItem = btnAddressDisabled
            Else
                e.RepositoryItem = btnAddress
            End If
        End If
    End Sub

    Private Sub GridView1_InitNewRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles GridView1.InitNewRow
        ' Defaults for a row added in the grid: last-updated-by is set to the current user and
        ' inactive is set to 0.
        Me.GridView1.SetFocusedRowCellValue(colReferrerLastUpdatedBy, My.MyApplication.UserID)
        Me.GridView1.SetFocusedRowCellValue(colReferrerInactive, 0)
    End Sub


    Private Sub GridView1_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        ' Negative handles mark rows that are not data rows, such as the new-item row or the
        ' filter row. The detail layout is disabled for them so it cannot be edited without a
        ' record behind it.
        If e.FocusedRowHandle < 0 Then
            Me.DataLayoutControl1.Enabled = False
        Else
            Me.DataLayoutControl1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Gives rows added in the second view the same defaults as GridView1.
    ''' </summary>
    Private Sub GridView2_InitNewRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles GridView2.InitNewRow
        Me.GridView2.SetFocusedRowCellValue(colReferrerLastUpdatedBy, My.MyApplication.UserID)
        Me.GridView2.SetFocusedRowCellValue(colReferrerInactive, 0)
    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        ' The grid's main view is switched to GridView2 so that view's columns are the ones
        ' exported. The title ends with the current date formatted as yyyyMMdd. GridView1 is put
        ' back afterwards.
        Me.MaintenanceGridControl.MainView = Me.GridView2
        Me.GridView2.BestFitColumns()
        MainForm.ExportReportToExcel(Me.GridView2, String.Format("Data Maintenance - Referrers ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
        Me.MaintenanceGridControl.MainView = Me.GridView1
    End Sub

    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        ' The preview opens only when the grid control reports that printing is available.
        ' Otherwise a message is shown.
        If MaintenanceGridControl.IsPrintingAvailable Then
            MaintenanceGridControl.ShowPrintPreview()
        Else
            XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on",
                                "Printing Unavailable",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        ' Sends the Delete key through the same confirmation path as the navigator. Handled stops
        ' the grid's own key processing.
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

    Public Function CanDeleteRecord(RecordID As Guid) As Boolean
        ' The Referrers table enum tells the integrity check which related tables to inspect for
        ' the given ID.
        Dim Deletions As New MaintenanceReferentialIntegrity
        Return Deletions.OKToDelete(ApplicationEnums.MaintenanceTables.Referrers, RecordID)
    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        ' Only OK goes on, and the ID and display text are read from the focused row. A record
        ' that passes the check is looked up by key and deleted; nothing happens if the lookup
        ' finds nothing. A blocked record instead opens the related-records list with its
        ' description. This method does not call presenter.Update.
        Select Case XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
            Case Windows.Forms.DialogResult.OK
                Dim RecordID As Guid = Guid.Empty
                Dim Description As String = String.Empty
                GetRecord(RecordID, Description)
                If CanDeleteRecord(RecordID) Then
                    Dim R As Data.Referrers = ReferrersList.Lookup(RecordID)
                    If R IsNot Nothing Then
                        R.Delete()
                    End If
                Else
                    _baseMaintenance.ShowDeletionRelatedRecords(ApplicationEnums.MaintenanceTables.Referrers, RecordID, Description, False)
                End If
            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select
    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        ' Catches the navigator's Remove button. Handled stops the navigator's own removal, which
        ' would skip the confirmation and the integrity check.
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub


    Public WriteOnly Property ReferralSource As ReferralSourceDataSet Implements IReferrers.ReferralSource
        Set(value As ReferralSourceDataSet)
            ' The same referral-source table feeds both the grid column editor and the detail
            ' lookup. Each shows the source name and stores its GUID.
            With Me.ddReferralSource
                .DataSource = value.ReferralSource
                .DisplayMember = value.ReferralSource.ReferralSourceColumn.ColumnName
                .ValueMember = value.ReferralSource.ReferralSourceGUIDColumn.ColumnName
            End With

            With Me.ReferralSourceGUIDLookUpEdit.Properties
                .DataSource = value.ReferralSource
                .DisplayMember = value.ReferralSource.ReferralSourceColumn.ColumnName
                .ValueMember = value.ReferralSource.ReferralSourceGUIDColumn.ColumnName
            End With

        End Set
    End Property

    Public WriteOnly Property PostcodeList As PostcodeDataSet Implements IReferrers.PostcodeList
        Set(value As PostcodeDataSet)
            ' Sorting the table's DefaultView by Suburb lists the dropdown alphabetically.
            ' DefaultView belongs to the table itself, so other users of that view see the same
            ' sort.
            Dim dv As DataView = value.Postcode.DefaultView
            dv.Sort = "Suburb"

            With ReferrerPostcodeGUIDLookUpEdit.Properties
                .DataSource = dv
                .DisplayMember = value.Postcode.SuburbColumn.ColumnName
                .ValueMember = value.Postcode.PostcodeGUIDColumn.ColumnName
                ' The GUID stays the stored value but is hidden from the dropdown columns.
                .Columns("PostcodeGUID").Visible = False
            End With
        End Set
    End Property

    ''' <summary>
    ''' The value is only stored here and is not read anywhere else in this file.
    ''' </summary>
    Public Property SecureMessagingProvider As MPPresenter.ApplicationEnums.SecureMessagingProvider Implements MPPresenter.IReferrers.SecureMessagingProvider
        Get
            Return _secureMessagingProvider
        End Get
        Set(ByVal Value As MPPresenter.ApplicationEnums.SecureMessagingProvider)
            _secureMessagingProvider = Value
        End Set
    End Property


    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        ' Calling this commits the current edit as a side effect, so a pending cell change counts
        ' as a change.
        ReferrersBindingSource.EndEdit()
        Return presenter.HasChanges()
    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        Dim RecordID As Guid = Guid.Empty
        Dim Description As String = String.Empty
        GetRecord(RecordID, Description)
        _baseMaintenance.ShowRelatedRecords(ApplicationEnums.MaintenanceTables.Referrers, RecordID, Description, False)
    End Sub

    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)
        ' Both values come from the focused row of GridView1: the ID through the IDField column
        ' and the display text through the FieldName column.
        RecordID = GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub


    Public ReadOnly Property MaintenanceGrid() As GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property


    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        ' Each call also sets the row colours and clears the active filter, so toggling the filter
        ' row always resets any filter.
        Me.GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow

        Me.GridView1.Appearance.Row.BackColor = Drawing.Color.PowderBlue
        Me.GridView1.Appearance.Row.Options.UseBackColor = True
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True

        Me.GridView1.ActiveFilter.Clear()
    End Sub

    ''' <summary>
    ''' Each integration disables its field and its search control when its flag is off. Those
    ''' controls stay visible but cannot be used.
    ''' </summary>
    Private Sub ReferrersMainView_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' 1) Referral Net
        If My.MyApplication.LANNEVEL.ReferralNetActive = False Then
            ReferralNetUserIDLayoutControlItem.Control.Enabled = False
            ReferralNetSearchLayoutControlItem.Control.Enabled = False
        End If

        ' 2) Argus
        If My.MyApplication.LANNEVEL.ArgusActive = False Then
            ArgusEmailAddressLayoutItem.Control.Enabled = False
            ArgusSearchLayoutControlItem.Control.Enabled = False
        End If

        ' 3) Medical Objects
        If My.MyApplication.LANNEVEL.MedicalObjectsActive = False Then
            MedicalObjectsLayoutControlItem.Control.Enabled = False
            MedicalObjectsSearchLayoutControlItem.Control.Enabled = False
        End If
    End Sub

    Public Sub New(ByVal BaseMaintenance As IBaseMaintenance)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The navigator handler has no Handles clause, so it is attached here after
        ' InitializeComponent has created the navigator.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick

        ' Add any initialization after the InitializeComponent() call.
        vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)
        ' The presenter gets this view as its IReferrers. The stored base maintenance object is
        ' later used by DeleteRecord and ShowRelatedRecords.
        Me.presenter = New ReferrersPresenter(Me)
        Me._baseMaintenance = BaseMaintenance

        ' Sets the tooltip hints shown on each embedded navigator button.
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

End Class
