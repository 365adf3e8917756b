' Maintains referral source records in a DevExpress grid that is bound through
' ReferralSourceBindingSource and backed by a ReferralSourcePresenter created in the constructor.
' Reading ReferralSourceList returns the presenter's dataset, while setting it rebinds the binding
' source to the given dataset. Ending the binding source's pending edit comes before the
' presenter's Update and before the change check, so an edit still in progress is included. The
' Delete key and the navigator's Remove button both lead to DeleteRecord, which confirms, runs a
' referential integrity check, and then either deletes the dataset row or has the host show the
' records that block deletion.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors

Imports vellaLix.MPPresenter
Imports vellaLix.MPPresenter.ApplicationEnums
Imports vellaLix.MPBF

Public Class ReferralSourceView
    Implements IReferralSource, IMaintenanceControlGrid

#Region " Class Variables"
    ''' <summary>
    ''' Host screen, used here only to show records related to, or blocking the deletion of, the
    ''' focused referral source.
    ''' </summary>
    Private _baseMaintenance As IBaseMaintenance
    Private presenter As ReferralSourcePresenter
    Private _parent As BaseMaintenance
#End Region

#Region " Class Constants"
    ''' <summary>
    ''' Column field names used to read the focused row's key and display text; they must match the
    ''' columns defined on GridView1.
    ''' </summary>
    Private Const IDField As String = "ReferralSourceGUID"
    Private Const FieldName As String = "ReferralSource"
#End Region

#Region " Class Constructor "
    Public Sub New(ByVal BaseMaintenance As IBaseMaintenance)

        ' This call is required by the Win Form Designer.
        InitializeComponent()
        ' Routes the navigator's Remove button to DeleteRecord, so removals from the navigator get
        ' the same confirmation and integrity check as the Delete key.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick
        vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)
        ' Add any initialization after the InitializeComponent() call.
        presenter = New ReferralSourcePresenter(Me)
        Me._baseMaintenance = BaseMaintenance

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

#Region " Class Properties "
    Public Property ReferralSourceList() As ReferralSourceDataSet Implements IReferralSource.ReferralSourceList
        Get
            Return presenter.ReferralSourceList
        End Get
        Set(ByVal value As ReferralSourceDataSet)
            With Me.ReferralSourceBindingSource
                ' Binding is suspended while DataSource and DataMember change, so the grid does
                ' not refresh against the new dataset while the old DataMember is still in place.
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.ReferralSource.TableName
                .ResumeBinding()
            End With
        End Set
    End Property
#End Region

#Region " Overridden Method - Apply Changes"
    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges
        ' Commits the row being edited into the dataset first; without this, presenter.Update
        ' would miss the last typed change.
        Me.ReferralSourceBindingSource.EndEdit()
        presenter.Update()
    End Sub
#End Region

#Region " Overridden Method - Add New "
    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew
        Me.ReferralSourceBindingSource.AddNew()
    End Sub
#End Region

#Region " Overridden Method - Cancel"
    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel
        ' Discards only the pending edit on the current row; changes already committed to the
        ' dataset stay until saved or rejected elsewhere.
        Me.ReferralSourceBindingSource.CancelEdit()
    End Sub
#End Region

#Region " Overridden Method - ExcelExport "
    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        ' The sheet title ends with the current date in yyyyMMdd form in parentheses.
        MainForm.ExportReportToExcel(Me.GridView1,
                                     String.Format("Data Maintenance - Referral Resource ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
    End Sub
#End Region

#Region " Overridden Method - Print grid "
    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        If MaintenanceGridControl.IsPrintingAvailable Then
            Me.MaintenanceGridControl.ShowPrintPreview()
        Else
            XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", _
                                "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region

#Region " Class Method - GridView KeyDown - For Delete "
    Private Sub GridView1_KeyDown(ByVal sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            ' Marking the key as handled stops the grid from also acting on Delete after
            ' DeleteRecord has run.
            e.Handled = True
        End If
    End Sub
#End Region

#Region " Overridden Method - CanDeleteRecord "
    Public Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean
        Dim ri As New MaintenanceReferentialIntegrity
        Return ri.OKToDelete(MaintenanceTables.ReferralSource, RecordID)
    End Function
#End Region

#Region " Overridden Method - DeleteRecord "
    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord
        ' Confirmation comes before the focused row is read, so Cancel leaves the row and dataset
        ' untouched.
        Dim answer As DialogResult = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
        Dim RecordID As Guid
        Dim RecordName As String
        Dim ReferralSourceRow As MPBF.ReferralSourceDataSet.ReferralSourceRow

        Select Case answer
            Case System.Windows.Forms.DialogResult.OK

                ' The focused cell is cast straight to Guid, which assumes a focused data row with
                ' a GUID in the ID column.
                RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
                RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
                If CanDeleteRecord(RecordID) Then
                    ' DataRow.Delete removes a row that was added and never saved; otherwise it
                    ' marks the row deleted, and the next ApplyChanges persists that. A GUID not
                    ' found in the table is ignored.
                    ReferralSourceRow = ReferralSourceList.ReferralSource.FindByReferralSourceGUID(RecordID)
                    If ReferralSourceRow IsNot Nothing Then ReferralSourceRow.Delete()
                Else
                    ' When other records still reference this source, the row is kept and the host
                    ' lists those references.
                    Me._baseMaintenance.ShowDeletionRelatedRecords(MaintenanceTables.ReferralSource, RecordID, RecordName, False)
                End If
            Case System.Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select
    End Sub
#End Region

#Region " Class Method - Embedded Navigator button click - for delete button "
    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs)
        If e.Button.ButtonType = NavigatorButtonType.Remove Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub
#End Region

#Region " Overridden Method - HasChanges"
    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        Dim ds As DataSet
        Me.ReferralSourceBindingSource.EndEdit()
        ' The cast relies on the setter having bound a DataSet as the DataSource.
        ds = CType(Me.ReferralSourceBindingSource.DataSource, DataSet)
        Return ds.HasChanges()
    End Function
#End Region

#Region " Class Method - Show Related Records"
    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        ' Assigning Nothing gives Guid.Empty; GetRecord then overwrites it with the focused row's
        ' key.
        Dim RecordID As Guid = Nothing
        Dim RecordName As String = String.Empty
        GetRecord(RecordID, RecordName)

        Me._baseMaintenance.ShowRelatedRecords(MaintenanceTables.ReferralSource, RecordID, RecordName, False)

    End Sub

    ''' <summary>
    ''' Reads the same key and display text that DeleteRecord uses, and returns them through ByRef
    ''' parameters.
    ''' </summary>
    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)
        RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub
#End Region

#Region " Interface Property - MaintenanceGrid "
    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return Me.GridView1
        End Get
    End Property
#End Region

#Region " Class Method - SetAutoFilterRow"
    Public Sub SetAutoFilterRow(ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        ' Every call also reapplies the row colouring and clears the active filter, so any filter
        ' is dropped whether the filter row is being shown or hidden.
        Me.GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        Me.GridView1.Appearance.Row.BackColor = Color.PowderBlue
        Me.GridView1.Appearance.Row.Options.UseBackColor = True
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.ActiveFilter.Clear()
    End Sub
#End Region

End Class
