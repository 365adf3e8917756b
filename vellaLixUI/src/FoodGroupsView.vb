' Hosts a DevExpress grid for maintaining food group records and acts as the view for
' FoodGroupsPresenter, which it creates in its constructor and hands itself to. The presenter
' supplies the dataset through FoodGroupsList, and the setter binds it to FoodGroupsBindingSource.
' Edits in the grid stay in that dataset until ApplyChanges commits the current edit and calls
' presenter.Update. Deletions from the Delete key and from the navigator's Remove button both go
' through DeleteRecord, which asks for confirmation and checks for linked records first.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports vellaLix.MPPresenter

Public Class FoodGroupsView
    Implements MPPresenter.IFoodGroups, IMaintenanceControlGrid

#Region "Member data"
    ''' <summary>
    ''' Column in GridView1 that holds the key value DeleteRecord reads from the focused row.
    ''' </summary>
    Const IDField As String = "FoodGroupID"
    Private presenter As MPPresenter.FoodGroupsPresenter
#End Region

#Region "Constructor and Load"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The handler is attached only after InitializeComponent, because the grid control and its
        ' navigator exist only from that point.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick
        BaseMaintenance.ShowFindPanelAndDisableFilters(MaintenanceGrid)
        ' Add any initialization after the InitializeComponent() call.
        presenter = New FoodGroupsPresenter(Me)
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Reads return the presenter's dataset, while writes only rebind the grid to the value given,
    ''' so the two sides are not the same store.
    ''' </summary>
    Public Property FoodGroupsList() As MPBF.FoodGroupsDataSet Implements MPPresenter.IFoodGroups.FoodGroupsList
        Get
            Return presenter.FoodGroupsList
        End Get
        Set(ByVal Value As MPBF.FoodGroupsDataSet)

            With Me.FoodGroupsBindingSource
                ' Binding is suspended so the grid does not refresh between the two assignments,
                ' when DataMember may not yet name a table in the new source.
                .SuspendBinding()

                .DataSource = Value
                .DataMember = Value.FoodGroups.TableName

                .ResumeBinding()
            End With
        End Set
    End Property

#End Region

#Region "Public Methods"
    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew
        FoodGroupsBindingSource.AddNew()
    End Sub

    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges
        ' The edit in progress is committed into the dataset first, so the presenter's update
        ' includes it.
        FoodGroupsBindingSource.EndEdit()
        presenter.Update()
    End Sub

    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel
        FoodGroupsBindingSource.CancelEdit()

    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        ' The yyyyMMdd format puts an eight-digit, year-first date stamp in the report title.
        MainForm.ExportReportToExcel(GridView1, "Data Maintenance - Food Groups (" & Format(Date.Now, "yyyyMMdd") & ")", Nothing)
    End Sub

    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        Try
            If MaintenanceGridControl.IsPrintingAvailable Then
                MaintenanceGridControl.ShowPrintPreview()
            Else
                Dim autoPrintMsg As String = "Unable to print list - Please check that a printer is installed and turned on"
                XtraMessageBox.Show(autoPrintMsg, "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            Dim msg As String = "Error printing list: " & vbCrLf & ex.Message
            XtraMessageBox.Show(msg, "Printing error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            ' Marking the key as handled keeps the grid from acting on Delete itself, so the
            ' confirmation and link check cannot be skipped.
            e.Handled = True
        End If
    End Sub

    Public Function CanDeleteRecord(ByVal RecordID As String) As Boolean
        Dim refIntegrity As New MaintenanceReferentialIntegrity
        ' Check whether the record can be deleted (fails if any referential integrity would be broken for this record)
        Return refIntegrity.OKToDelete("FoodGroups", RecordID)
    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        Dim response As DialogResult
        response = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
        Select Case response
            Case DialogResult.OK
                ' Reads the key of the focused row and continues only if the integrity check finds
                ' no linked records.
                If CanDeleteRecord(CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), String)) Then
                    Dim rowToDelete As MPBF.FoodGroupsDataSet.FoodGroupsRow
                    rowToDelete = FoodGroupsList.FoodGroups.FindByFoodGroupID(CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), String))
                    If Not rowToDelete Is Nothing Then
                        ' The row is only marked deleted in the dataset, so HasChanges reports the
                        ' deletion until it is applied.
                        rowToDelete.Delete()
                    End If
                Else
                    XtraMessageBox.Show("The record you are attempting to delete is linked to other existing Records." & vbNewLine & _
                        "It cannot be removed until those links are removed or changed.", "Linked records in database", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case DialogResult.Cancel
        End Select
    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            ' Stops the navigator's built-in removal, which would otherwise delete the row without
            ' confirmation or the link check.
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        ' The edit in progress is committed first so that an unfinished change still counts. The
        ' cast holds once FoodGroupsList has been set, because that setter assigns a dataset as
        ' the data source.
        FoodGroupsBindingSource.EndEdit()
        Return CType(FoodGroupsBindingSource.DataSource, DataSet).HasChanges
    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        ' Not applicable to this view
    End Sub

    Public ReadOnly Property MaintenanceGrid() As GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        GridView1.Appearance.Row.BackColor = Color.PowderBlue
        GridView1.Appearance.Row.Options.UseBackColor = True
        GridView1.OptionsView.EnableAppearanceEvenRow = True
        GridView1.OptionsView.EnableAppearanceOddRow = True
        ' Any active grid filter is removed each time the filter row is toggled, whether it is
        ' being shown or hidden.
        GridView1.ActiveFilter.Clear()
    End Sub

#End Region

End Class
