#Region "Option Strict On"
' ************************************************************************************************************************
' * Module Name:	 CustomListView.vb
' *
' * Description:	This user control displays the custom lists.  It is automatically displayed when the
' *				selection is made on the grid on the data maintenance form.
' ************************************************************************************************************************
#End Region
Imports vellaLix.Data
Imports vellaLix.MPPresenter
Imports System.Windows.Forms
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Public Class CustomListView
#Region "Fields"
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements MPPresenter.ICustomList, IMaintenanceControlGrid

    Private _baseMaintenance As IBaseMaintenance
    Private presenter As vellaLix.MPPresenter.CustomListPresenter
    Private _editedList As DevExpress.Xpo.XPCollection(Of Data.CustomList)

    ''' <summary>
    ''' These must match the FieldName of the designer columns, because the focused-row lookups find
    ''' the columns by these names.
    ''' </summary>
    Private Const IDField As String = "CustomListGUID"
    Private Const FieldName As String = "CustomListDescription"
#End Region
#Region "Constructors"
    Public Sub New(ByVal BaseMaintenance As IBaseMaintenance)

        MyBase.New()

         'This call is required by the Windows Form Designer.
         InitializeComponent()

         ' Called after InitializeComponent, because GridView1 exists only once the designer code
         ' has run.
         vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)

         'Set the Presenter
         presenter = New CustomListPresenter(Me)

        ''Set the Base Maintenance class
        _baseMaintenance = BaseMaintenance

        'Set the hints of the navigator buttons in the grid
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
#End Region
#Region "Properties"
    Public Property CustomListList() As DevExpress.Xpo.XPCollection(Of vellaLix.Data.CustomList) Implements vellaLix.MPPresenter.ICustomList.CustomListList
        Get
            Return _editedList
        End Get
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of vellaLix.Data.CustomList))
            _editedList = value

            'Display the Collection in the grid
            With MaintenanceGridControl
                ' An empty DataMember binds the collection itself rather than a member of it.
                .DataMember = ""
                .DataSource = _editedList
            End With
            ' Column widths are fitted after binding so they follow the loaded descriptions.
            GridView1.BestFitColumns()


        End Set
    End Property

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return Me.GridView1
        End Get
    End Property

#End Region
#Region "Methods"
#Region "Public Methods"
    Public Sub AddNew() Implements vellaLix.UI.IMaintenanceControlGrid.AddNew

    End Sub

    ''' <summary>
    ''' Save the new/changed records on the data maintenance form
    ''' </summary>
    Public Sub ApplyChanges() Implements vellaLix.UI.IMaintenanceControlGrid.ApplyChanges
        presenter.Update()
    End Sub

    Public Sub Cancel() Implements vellaLix.UI.IMaintenanceControlGrid.Cancel

    End Sub

    ''' <summary>
    ''' Export the grid to Excel
    ''' </summary>
    Public Sub ExcelExport(ByVal fileLocation As String) Implements vellaLix.UI.IMaintenanceControlGrid.ExcelExport
        ' The title carries today's date as yyyyMMdd, so exports from different days get different
        ' names.
        MainForm.ExportReportToExcel(Me.GridView1, String.Format("Data Maintenance - Custom Lists ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
    End Sub

    ''' <summary>
    ''' Print the grid on the data maintenance form
    ''' </summary>
    Public Sub PrintGrid() Implements vellaLix.UI.IMaintenanceControlGrid.PrintGrid
        ' Without an installed printer the preview is not opened and the user gets a message
        ' instead.
        If MaintenanceGridControl.IsPrintingAvailable Then
            MaintenanceGridControl.ShowPrintPreview()
        Else
            Dim CaptionString = "Printing Unavailable"
            Dim MessageText = "Unable to print list - Please check that a printer is installed and turned on"

            XtraMessageBox.Show(MessageText, CaptionString, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region
#Region "Protected Friend Methods"
    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        ' Handled stops the grid's own delete, so every Delete key press goes through the confirm
        ' and usage check in DeleteRecord.
        If e.KeyCode = Keys.Delete Then
            Me.DeleteRecord()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Check whether the selected record can be deleted
    ''' </summary>
    Public Function CanDeleteRecord(ByVal RecordID As System.Guid) As Boolean Implements ICustomList.CanDeleteRecord
        Dim referentialIntegrity As New MaintenanceReferentialIntegrity
        Return referentialIntegrity.OKToDelete(ApplicationEnums.MaintenanceTables.CustomLists, RecordID)
    End Function

    ''' <summary>
    ''' Delete the selected record
    ''' </summary>
    Public Sub DeleteRecord() Implements vellaLix.UI.IMaintenanceControlGrid.DeleteRecord
        Dim dialogStatus As DialogResult

        'Confirm the delete
        dialogStatus = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)

        Select Case dialogStatus
            Case Windows.Forms.DialogResult.OK
                Dim currentRecordGuid As Guid
                Dim currentRecordName As String

                ''Get record ID and Name
                Dim id As Object = GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))
                ' On a row without an ID value, id is Nothing and the default Guid is passed to
                ' the usage check.
                currentRecordGuid = If(id Is Nothing, Nothing, CType(id, Guid))
                currentRecordName = CStr(GridView1.GetFocusedRowCellValue(GridView1.Columns(FieldName)))

                'The record needs to be checked to see if it can be deleted
                If CanDeleteRecord(currentRecordGuid) Then
                    'Get the grid's currency to delete a record
                    Dim gridControl = Me.GridView1.GridControl
                    ' The record deleted is the binding manager's current item, not one looked up
                    ' by the GUID read above. DirectCast throws if that item is not a CustomList.
                    Dim currentBindingManager As BindingManagerBase = gridControl.BindingContext(gridControl.FocusedView.DataSource)
                    Dim CustomList As CustomList = DirectCast(currentBindingManager.Current, CustomList)

                    'Delete the record
                    If Not IsNothing(CustomList) Then
                        presenter.Delete(CustomList)
                    End If
                Else
                    'Show the Related Records
                    _baseMaintenance.ShowDeletionRelatedRecords(ApplicationEnums.MaintenanceTables.CustomLists, currentRecordGuid, currentRecordName, False)
                End If
            ' Cancel leaves the record and the grid unchanged.
            Case Windows.Forms.DialogResult.Cancel
        End Select

    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles MaintenanceGridControl.EmbeddedNavigator.ButtonClick
        ' Only Remove is intercepted, so a deletion from the navigator also needs confirmation and
        ' the usage check. The other buttons keep their default behaviour.
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Check the unsaved records on the data maintenance form
    ''' </summary>
    Public Function HasChanges() As Boolean Implements vellaLix.UI.IMaintenanceControlGrid.HasChanges
        Return presenter.HasChanges
    End Function

    ''' <summary>
    ''' Show related records to the specific custom list
    ''' </summary>
    Public Sub ShowRelatedRecords() Implements vellaLix.UI.IMaintenanceControlGrid.ShowRelatedRecords
        Dim currentRecordGuid As Guid = Guid.Empty
        Dim currentRecordName As String = String.Empty

        GetRecord(currentRecordGuid, currentRecordName)
        _baseMaintenance.ShowRelatedRecords(ApplicationEnums.MaintenanceTables.CustomLists, currentRecordGuid, currentRecordName, False)
    End Sub

    ''' <summary>
    ''' Get the record of the Id field and Custom List Description
    ''' </summary>
    Private Sub GetRecord(ByRef RecordID As System.Guid, ByRef RecordName As String)
        ' CType turns a missing cell value into the default Guid. The name is the displayed text,
        ' whereas DeleteRecord reads the raw value.
        RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub

    ''' <summary>
    ''' Set autofilter row on the data maintenance form
    ''' </summary>
    ''' <param name="ShowAutoFilterRow"></param>
    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements vellaLix.UI.IMaintenanceControlGrid.SetAutoFilterRow
        ' Showing or hiding the filter row also resets the row colours and clears the active
        ' filter. Hiding the row therefore never leaves an unseen filter in force.
        Me.GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow

        'Change the background colors of even/odd rows in grid
        GridView1.Appearance.Row.BackColor = Color.PowderBlue
        ' UseBackColor is needed for the PowderBlue back colour to take effect.
        GridView1.Appearance.Row.Options.UseBackColor = True
        GridView1.OptionsView.EnableAppearanceEvenRow = True
        GridView1.OptionsView.EnableAppearanceOddRow = True

        'Clear the filters
        Me.GridView1.ActiveFilter.Clear()
    End Sub
#End Region

#End Region
End Class
