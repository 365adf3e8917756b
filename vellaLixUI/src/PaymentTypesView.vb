''' <summary>
''' Payment types are edited here in a grid, and saving goes to a PaymentTypesPresenter that is
''' built with this view. The grid is bound to a PaymentTypesDataSet through a binding source.
''' Setting paymentTypesList rebinds that binding source, while reading it returns the presenter's
''' list. Deletes start from the Delete key, the navigator's Remove button or a direct call, and all
''' three take one confirm-then-check path. A record passes a referential integrity check before its
''' row is deleted; otherwise its related records are handed to the base maintenance host. Pending
''' cell edits are committed before saving or checking for changes.
''' </summary>
Public Class PaymentTypesView
    Implements MPPresenter.IpaymentTypes, IMaintenanceControlGrid

    ''' <summary>
    ''' Column names used to read the focused row's GUID key and display name when deleting or
    ''' showing related records.
    ''' </summary>
    Private Const IDField As String = "PaymentTypeGUID"
    Private Const FieldName As String = "PaymentType"

    ''' <summary>
    ''' Host supplied at construction; its ShowRelatedRecords and ShowDeletionRelatedRecords calls
    ''' display records tied to a payment type.
    ''' </summary>
    Private _baseMaintenance As MPPresenter.IBaseMaintenance

#Region "New and Loading Methods"

    Private presenter As MPPresenter.PaymentTypesPresenter
    Public Sub New(ByVal BaseMaintenance As MPPresenter.IBaseMaintenance)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Wired by hand so that clicks on the Remove button can be caught and routed through
        ' DeleteRecord.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick

        vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(MaintenanceGrid)

        ' The presenter receives this view so it can drive it through the IpaymentTypes members.
        presenter = New MPPresenter.PaymentTypesPresenter(Me)

        ' Add any initialization after the InitializeComponent() call.
        _baseMaintenance = BaseMaintenance


        ' Tooltip texts for the embedded navigator buttons.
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

    ''' <summary>
    ''' The getter reads the presenter's list, and the setter only rebinds the grid; the value is
    ''' not passed to the presenter here.
    ''' </summary>
    Public Property paymentTypesList() As vellaLix.MPBF.PaymentTypesDataSet Implements MPPresenter.IpaymentTypes.paymentTypesList
        Get
            Return presenter.paymentTypesList
        End Get
        Set(ByVal value As vellaLix.MPBF.PaymentTypesDataSet)
            ' Binding is suspended while DataSource and DataMember change together, so the grid
            ' isn't rebound between the two assignments. The value must not be Nothing, because
            ' its PaymentTypes table name is read.
            With paymentTypesBindingSource
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.PaymentTypes.TableName
                .ResumeBinding()
            End With
        End Set
    End Property
    Public Sub AddNew() Implements MPPresenter.IpaymentTypes.AddNew, IMaintenanceControlGrid.AddNew
        ' Adds a new row through the binding source to the bound PaymentTypes table.
        paymentTypesBindingSource.AddNew()
    End Sub

    Public Sub ApplyChanges() Implements MPPresenter.IpaymentTypes.ApplyChanges, IMaintenanceControlGrid.ApplyChanges
        ' EndEdit commits the current row's pending edit into the DataSet first, so
        ' presenter.Update sees it.
        paymentTypesBindingSource.EndEdit()
        presenter.Update()
    End Sub
    Public Sub Cancel() Implements MPPresenter.IpaymentTypes.Cancel, IMaintenanceControlGrid.Cancel
        ' Discards only the current row's uncommitted edit; rows already committed stay changed.
        paymentTypesBindingSource.CancelEdit()
    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) _
      Implements MPPresenter.IpaymentTypes.ExcelExport, IMaintenanceControlGrid.ExcelExport

        ' The export title ends with the current date as eight digits, year then month then day.
        MainForm.ExportReportToExcel(GridView1, String.Format("Data Maintenance - Payment Types ({0})", _
                                        Format(Date.Now, "yyyyMMdd")), Nothing)

    End Sub

    Public Sub PrintGrid() Implements MPPresenter.IpaymentTypes.PrintGrid, IMaintenanceControlGrid.PrintGrid
        ' A print preview opens only when printing is available; otherwise the user gets a message
        ' instead.
        If MaintenanceGridControl.IsPrintingAvailable Then
            MaintenanceGridControl.ShowPrintPreview()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", _
                                                       "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If

    End Sub
    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        ' The Delete key uses the same confirmation path, and Handled keeps the grid from also
        ' processing the key.
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A new MaintenanceReferentialIntegrity is made on each call and asked whether this
    ''' PaymentTypes record may be removed.
    ''' </summary>
    Public Function CanDeleteRecord(ByVal RecordID As System.Guid) As Boolean
        Dim canDelete As MPPresenter.MaintenanceReferentialIntegrity

        canDelete = New MPPresenter.MaintenanceReferentialIntegrity

        Return canDelete.OKToDelete(MPPresenter.ApplicationEnums.MaintenanceTables.PaymentTypes, _
                                    RecordID)
    End Function

    Public Sub DeleteRecord() Implements MPPresenter.IpaymentTypes.DeleteRecord, IMaintenanceControlGrid.DeleteRecord

        Dim dr As DialogResult
        Dim RecordID As Guid
        Dim RecordName As String
        Dim PaymentTypesDR As MPBF.PaymentTypesDataSet.PaymentTypesRow

        ' Only OK proceeds; Cancel leaves the data untouched.
        dr = DevExpress.XtraEditors.XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
        Select Case dr
            Case Windows.Forms.DialogResult.OK

                RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
                RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))

                If CanDeleteRecord(RecordID) Then
                    ' The row is looked up by its key; DataRow.Delete leaves the deletion pending
                    ' in the DataSet, so HasChanges reports it until changes are applied.
                    PaymentTypesDR = paymentTypesList.PaymentTypes.FindByPaymentTypeGUID(RecordID)
                    If PaymentTypesDR IsNot Nothing Then PaymentTypesDR.Delete()
                Else
                    ' When deletion is blocked, the host is called twice for the same record,
                    ' first with False and then with True as the last argument.
                    _baseMaintenance.ShowDeletionRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.PaymentTypes, _
                                                                RecordID, _
                                                                RecordName, _
                                                                False)
                    _baseMaintenance.ShowDeletionRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.PaymentTypes, _
                                                                RecordID, _
                                                                RecordName, _
                                                                True)
                End If

            Case Windows.Forms.DialogResult.Cancel
                'do nothing
        End Select

    End Sub
    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, _
                                                                     ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)

        ' Only Remove is intercepted; the other navigator buttons keep their default behaviour.
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub


    Public Function HasChanges() As Boolean Implements MPPresenter.IpaymentTypes.HasChanges, IMaintenanceControlGrid.HasChanges
        ' EndEdit runs first so that an edit still in progress counts as a change. The cast relies
        ' on the setter having bound a DataSet.
        paymentTypesBindingSource.EndEdit()
        Return CType(paymentTypesBindingSource.DataSource, DataSet).HasChanges
    End Function

    Public Sub ShowRelatedRecords() Implements MPPresenter.IpaymentTypes.ShowRelatedRecords, IMaintenanceControlGrid.ShowRelatedRecords
        ' Placeholders that GetRecord overwrites through its ByRef arguments.
        Dim RecordID As Guid = Guid.Empty
        Dim RecordName As String = String.Empty

        GetRecord(RecordID, RecordName)

        _baseMaintenance.ShowRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.PaymentTypes, _
                                            RecordID, _
                                            RecordName, _
                                            False)
        _baseMaintenance.ShowRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.PaymentTypes, _
                                            RecordID, _
                                            RecordName, _
                                            True)


    End Sub

    ''' <summary>
    ''' Reads the focused row's key and display text into the caller's variables.
    ''' </summary>
    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)
        RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub

#Region "IMaintenanceControlGrid Implementation"
    ''' <summary>
    ''' Exposes GridView1 so that shared code, such as the find-panel setup in the constructor, can
    ''' work on this grid.
    ''' </summary>
    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

    ''' <summary>
    ''' Besides toggling the auto filter row, this resets row colouring and clears any active
    ''' filter, so after each call all rows are shown again.
    ''' </summary>
    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow

        GridView1.Appearance.Row.BackColor = Color.PowderBlue
        GridView1.Appearance.Row.Options.UseBackColor = True
        GridView1.OptionsView.EnableAppearanceEvenRow = True
        GridView1.OptionsView.EnableAppearanceOddRow = True
        GridView1.ActiveFilter.Clear()
    End Sub

#End Region 'IMaintenanceControlGridImplementation

End Class
