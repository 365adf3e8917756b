' Shows health fund records in a DevExpress grid and acts as the grid for a host maintenance
' screen passed into the constructor. Data comes in through the HealthFundList setter, which binds
' the dataset's HealthFund table to HealthFundBindingSource. Reading HealthFundList returns the
' presenter's dataset instead. Pending grid edits are committed to the binding source before
' presenter.Update runs or before HasChanges checks the dataset. A delete asks for confirmation
' and then runs a referential-integrity check; if the check refuses, the host is asked to show the
' related records.
Imports vellaLix.MPPresenter

Public Class HealthFundView
    Implements IHealthFund, IMaintenanceControlGrid

    ''' <summary>
    ''' Host screen that displays related records, both for refused deletes and for
    ''' ShowRelatedRecords.
    ''' </summary>
    Private _baseMaintenance As IBaseMaintenance
    ''' <summary>
    ''' Replaced with a new instance on every CanDeleteRecord call.
    ''' </summary>
    Private _mri As MaintenanceReferentialIntegrity
    Private presenter As HealthFundPresenter
    ''' <summary>
    ''' Grid column names used to read the focused row's key and its display text, so they must
    ''' match the grid's columns.
    ''' </summary>
    Private Const IDField As String = "HealthFundGUID"
    Private Const FieldName As String = "HealthFund"

    Sub New(ByVal BaseMaintenance As IBaseMaintenance)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' MaintenanceGrid returns GridView1, which exists only after InitializeComponent has run.
        vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)

        ' Add any initialization after the InitializeComponent() call.
        Me.presenter = New HealthFundPresenter(Me)
        _baseMaintenance = BaseMaintenance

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

#Region " Interface Methods "

    Public Property HealthFundList() As MPBF.HealthFundDataSet Implements MPPresenter.IHealthFund.HealthFundList
        Get
            Return presenter.HealthFundList
        End Get
        Set(ByVal Value As MPBF.HealthFundDataSet)
            ' Binding is suspended while DataSource and DataMember both change. A Nothing value
            ' fails when its table name is read.
            With Me.HealthFundBindingSource
                .SuspendBinding()
                .DataSource = Value
                .DataMember = Value.HealthFund.TableName
                .ResumeBinding()
            End With
        End Set
    End Property

    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew
        Me.HealthFundBindingSource.AddNew()
    End Sub

    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges
        ' Pushes the grid row being edited into the dataset so the presenter's update can see it.
        Me.HealthFundBindingSource.EndEdit()
        presenter.Update()
    End Sub

    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel
        ' Discards only the current uncommitted row edit; rows whose edits have already ended stay
        ' changed.
        Me.HealthFundBindingSource.CancelEdit()
    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        ' The report title ends with the current date formatted as yyyyMMdd inside brackets.
        MainForm.ExportReportToExcel(Me.GridView1, "Data Maintenance - Health Fund (" & Format$(Date.Now, "yyyyMMdd") & ")", Nothing)
    End Sub

    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        If MaintenanceGridControl.IsPrintingAvailable Then
            MaintenanceGridControl.ShowPrintPreview()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        ' The Delete key goes through the same confirmed delete, and Handled stops the grid from
        ' processing the key itself.
        If e.KeyCode = Keys.Delete Then
            Me.DeleteRecord()
            e.Handled = True
        End If
    End Sub

    Public Function CanDeleteRecord(ByVal RecordID As System.Guid) As Boolean
        _mri = New MaintenanceReferentialIntegrity
        ' Asks whether the fund with this ID may be removed from the HealthFund maintenance table.
        Return _mri.OKToDelete(ApplicationEnums.MaintenanceTables.HealthFund, RecordID)
    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
        Dim RecordID As Guid
        Dim Record As String
        Dim row As MPBF.HealthFundDataSet.HealthFundRow
        Select Case result
            Case Windows.Forms.DialogResult.OK
                RecordID = CType(Me.GridView1.GetFocusedRowCellValue(Me.GridView1.Columns(IDField)), Guid)
                Record = Me.GridView1.GetFocusedRowCellDisplayText(Me.GridView1.Columns(FieldName))

                If CanDeleteRecord(RecordID) Then
                    ' Delete only marks the dataset row as deleted; nothing is written here. If
                    ' the row is not found, nothing happens.
                    row = Me.HealthFundList.HealthFund.FindByHealthFundGUID(RecordID)
                    If Not row Is Nothing Then row.Delete()
                Else
                    ' When the delete is refused, the host shows the records that block it, using
                    ' the row's display text as the name.
                    _baseMaintenance.ShowDeletionRelatedRecords(ApplicationEnums.MaintenanceTables.HealthFund, RecordID, Record, False)
                End If
            ' Any result other than OK leaves the data untouched.
            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select
    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles MaintenanceGridControl.EmbeddedNavigator.ButtonClick
        ' The navigator's Remove button is routed through the confirmation and integrity check,
        ' and Handled suppresses its built-in removal.
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        ' Ends any edit in progress first, so an unfinished row edit counts as a change.
        Me.HealthFundBindingSource.EndEdit()
        ' The cast relies on DataSource having been set to a HealthFundDataSet by the
        ' HealthFundList setter.
        Dim ds As MPBF.HealthFundDataSet = CType(Me.HealthFundBindingSource.DataSource, MPBF.HealthFundDataSet)
        Return ds.HasChanges
    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        Dim RecordID As Guid = Guid.Empty
        Dim RecordName As String = String.Empty
        ' Both values are filled through ByRef from the focused grid row.
        Me.GetRecord(RecordID, RecordName)
        _baseMaintenance.ShowRelatedRecords(ApplicationEnums.MaintenanceTables.HealthFund, RecordID, RecordName, False)
    End Sub

    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)

        RecordID = CType(Me.GridView1.GetFocusedRowCellValue(Me.GridView1.Columns(IDField)), Guid)
        RecordName = Me.GridView1.GetFocusedRowCellDisplayText(Me.GridView1.Columns(FieldName))

    End Sub

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return Me.GridView1
        End Get
    End Property

    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        ' Apart from toggling the filter row, each call also sets the row colours and clears the
        ' active filter, so any existing filter is dropped.
        Me.GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow

        Me.GridView1.Appearance.Row.BackColor = Color.PowderBlue
        Me.GridView1.Appearance.Row.Options.UseBackColor = True
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.ActiveFilter.Clear()
    End Sub

End Class
