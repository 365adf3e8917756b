' Maintains title records in a DevExpress grid bound to an XPO collection, and answers the host
' maintenance screen's save, cancel, delete, export and print requests. The TitlesPresenter built
' in the constructor is given this view and owns the collection, saving and change tracking.
' Before save or change checks, the view first commits the grid's pending edit to the binding
' source. The Delete key and the navigator's Remove button both lead to DeleteRecord, which
' confirms, runs a referential-integrity check, and either deletes or asks the host to show the
' blocking related records.
Option Explicit On
Option Strict Off

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports vellaLix.MPPresenter
Imports vellaLix.MPPresenter.ApplicationEnums
Imports vellaLix.Data
Imports System.Windows.Forms

Public Class TitlesView
    Implements ITitles, IMaintenanceControlGrid

    Private _baseMaintenance As IBaseMaintenance
    Private presenter As TitlesPresenter
    ''' <summary>
    ''' Column names used to read the focused row's key and display name in DeleteRecord and
    ''' GetRecord.
    ''' </summary>
    Private Const IDField As String = "TitleGUID"
    Private Const FieldName As String = "Title"

    Sub New(ByVal BaseMaintenance As IBaseMaintenance)

        ' This call is required by the designer.
        InitializeComponent()
        ' Wired here so the navigator's Remove button can be intercepted and sent through
        ' DeleteRecord.
        AddHandler MaintenanceGridControl.EmbeddedNavigator.ButtonClick, AddressOf MaintenanceGridControl_EmbeddedNavigator_ButtonClick

        ' Add any initialization after the InitializeComponent() call.
        vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)
        ' The presenter is created after InitializeComponent and given this view, through whose
        ' TitlesList property it can bind data.
        presenter = New TitlesPresenter(Me)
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

        'populate drop down
        Dim dataList As New ArrayList
        ' The empty entry lets a title have no gender; with three entries, DropDownRows = 3 shows
        ' them all without scrolling.
        dataList.Add("")
        dataList.Add("M")
        dataList.Add("F")
        ddGender.DataSource = dataList
        ddGender.ForceInitialize()
        ddGender.PopulateColumns()

        ' PopulateColumns on a plain string list gives one column, so display and value are the
        ' same letter and that letter is what gets stored.
        ddGender.DisplayMember = ddGender.Columns(0).FieldName
        ddGender.ValueMember = ddGender.Columns(0).FieldName
        ddGender.ShowFooter = False
        ddGender.ShowHeader = False
        ddGender.DropDownRows = 3
        colTitleGender.ColumnEdit = ddGender

    End Sub

    ''' <summary>
    ''' The getter reads the presenter's collection, while the setter only rebinds the binding
    ''' source to the given collection.
    ''' </summary>
    Public Property TitlesList() As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Titles) Implements MPPresenter.ITitles.TitlesList
        Get
            Return presenter.TitlesList
        End Get
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Titles))
            With TitlesBindingSource
                ' Binding is suspended while the source is swapped so the grid does not refresh
                ' halfway; the empty DataMember binds to the collection itself.
                .SuspendBinding() : .DataSource = value : .DataMember = "" : .ResumeBinding()
            End With
        End Set
    End Property

    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew
        Me.TitlesBindingSource.AddNew()
    End Sub

    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges
        ' EndEdit pushes the row being edited into the collection first, otherwise
        ' presenter.Update would miss that edit.
        TitlesBindingSource.EndEdit()
        presenter.Update()
    End Sub

    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel
        TitlesBindingSource.CancelEdit()
    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        ' The export title carries today's date as an eight-digit yyyyMMdd stamp.
        MainForm.ExportReportToExcel(GridView1, String.Format("Data Maintenance - Titles ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
    End Sub

    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        If MaintenanceGridControl.IsPrintingAvailable Then
            MaintenanceGridControl.ShowPrintPreview()
        Else
            XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        'this makes the Delete key on the keyboard to work when the grid has the focus.
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            ' Marking the key handled stops the grid doing its own processing of Delete after
            ' DeleteRecord.
            e.Handled = True
        End If
    End Sub

    Public Function CanDeleteRecord(ByVal RecordID As System.Guid) As Boolean

        Dim referentialIntegrity As New vellaLix.MPPresenter.MaintenanceReferentialIntegrity

        ' Delegates to the shared integrity checker for the Titles table; True means no related
        ' records block deletion.
        Return referentialIntegrity.OKToDelete(ApplicationEnums.MaintenanceTables.Titles, RecordID)

    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord

        Dim intAnswer As DialogResult
        Dim id As Guid
        Dim name As String
        Dim record As Titles


        intAnswer = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
        Select Case intAnswer
            Case DialogResult.OK
                ' Key and display text are read from the focused row at the moment OK is pressed.
                id = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
                name = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))

                If CanDeleteRecord(id) Then
                    record = TitlesList.Lookup(id)
                    ' Lookup can return Nothing when the key is not in the collection, in which
                    ' case nothing is deleted.
                    If Not record Is Nothing Then
                        record.Delete()
                    End If
                Else
                    ' When deletion is blocked, the host lists the related records using the
                    ' title's key and name.
                    _baseMaintenance.ShowDeletionRelatedRecords(ApplicationEnums.MaintenanceTables.Titles, id, name, False)
                End If

            Case DialogResult.Cancel
                'do nothing
        End Select

    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        ' Only Remove is intercepted; other navigator buttons keep their default behaviour.
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            'set this to True to prevent anything else happening
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        ' Commits any in-progress grid edit so the presenter's change check sees it.
        TitlesBindingSource.EndEdit()
        Return presenter.HasChanges()
    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        ' Initialised because both values are filled in by reference in GetRecord.
        Dim id As Guid = Guid.Empty
        Dim name As String = String.Empty
        GetRecord(id, name)
        _baseMaintenance.ShowRelatedRecords(ApplicationEnums.MaintenanceTables.Titles, id, name, False)
    End Sub

    Private Sub GetRecord(ByRef RecordID As System.Guid, ByRef RecordName As String)
        RecordID = CType(GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField)), Guid)
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))
    End Sub

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return Me.GridView1
        End Get
    End Property

    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        ' Each call also applies row colours and clears any active filter, so turning the filter
        ' row off does not leave rows hidden.
        GridView1.Appearance.Row.BackColor = Color.PowderBlue
        GridView1.Appearance.Row.Options.UseBackColor = True
        GridView1.OptionsView.EnableAppearanceEvenRow = True
        GridView1.OptionsView.EnableAppearanceOddRow = True
        GridView1.ActiveFilter.Clear()
    End Sub
End Class
