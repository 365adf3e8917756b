' Maintains meeting types, which are stored as rows of the Client table in a ClientDataSet,
' through a grid bound to MeetingTypeBindingSource. The presenter supplies the data set and saves
' it, while the view fills in defaults on new rows and requires a non-empty description before a
' row is accepted. Deletes come from the Delete key or the navigator's Remove button and pass
' through a confirmation and a referential-integrity check. When that check fails, the record goes
' to the host's related-records display instead.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Public Class MeetingTypeView
    Implements MPPresenter.IMeetingType, IMaintenanceControlGrid

    Private _baseMaintenance As MPPresenter.IBaseMaintenance
    Private presenter As MPPresenter.MeetingTypePresenter
    ''' <summary>
    ''' Meeting types live in Client rows, so ClientGUID is the record key and FirstName holds the
    ''' description. Deletion, related-record lookups and validation all find their grid columns by
    ''' these names.
    ''' </summary>
    Private Const IDField As String = "ClientGUID", FieldName As String = "FirstName"

    Public Sub New(ByVal BaseMaintenance As MPPresenter.IBaseMaintenance)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Global.vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)

        ' The presenter gets this view as its IMeetingType, so its calls come back through the
        ' members below.
        Me.presenter = New MPPresenter.MeetingTypePresenter(Me)

        Me._baseMaintenance = BaseMaintenance

        'Set Button Hints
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

    ''' <summary>
    ''' The getter reads the presenter's data set. The setter rebinds the grid to the Client table
    ''' of whatever data set it is given.
    ''' </summary>
    Public Property MeetingTypeList() As vellaLix.MPBF.ClientDataSet Implements vellaLix.MPPresenter.IMeetingType.MeetingTypeList
        Get
            Return presenter.MeetingTypeList
        End Get
        Set(ByVal value As vellaLix.MPBF.ClientDataSet)
            With MeetingTypeBindingSource
                ' Binding is suspended while DataSource and DataMember change, so the grid never
                ' binds to a half-set source.
                .SuspendBinding()
                .DataSource = value
                .DataMember = value.Client.TableName
                .ResumeBinding()
            End With
        End Set
    End Property

    Public Sub AddNew() Implements vellaLix.MPPresenter.IMeetingType.AddNew, IMaintenanceControlGrid.AddNew
        Me.MeetingTypeBindingSource.AddNew()
    End Sub

    Public Sub ApplyChanges() Implements vellaLix.MPPresenter.IMeetingType.ApplyChanges, IMaintenanceControlGrid.ApplyChanges
        ' EndEdit commits the row being edited into the data set first. Without it the presenter's
        ' Update would miss the last edit.
        MeetingTypeBindingSource.EndEdit()
        presenter.Update()
    End Sub

    Public Sub Cancel() Implements vellaLix.MPPresenter.IMeetingType.Cancel, IMaintenanceControlGrid.Cancel
        MeetingTypeBindingSource.CancelEdit()
    End Sub

    ''' <summary>
    ''' Runs when the grid creates a row and seeds the columns the user does not enter, such as the
    ''' entry type, the audit user, counters and flags.
    ''' </summary>
    Private Sub GridView1_InitNewRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles GridView1.InitNewRow
        With GridView1
            .SetFocusedRowCellValue(colClientEntryTypeID, 2)
            'Type of Consultation
            Dim UserID = My.MyApplication.UserID
            .SetFocusedRowCellValue(colClientLastUpdatedBy, UserID)
            .SetFocusedRowCellValue(colAppointmentQtyOnLoad, 0)
            ' Date.Today has no time part, so the created and last-updated values carry midnight
            ' of the current day.
            Dim d = Date.Today
            .SetFocusedRowCellValue(colClientCreated, d)
            .SetFocusedRowCellValue(colClientLastUpdated, d)
            .SetFocusedRowCellValue(colClientCreatedBy, UserID)
            .SetFocusedRowCellValue(colDeceased, 0)
            .SetFocusedRowCellValue(colPrivacyFormSigned, 1)
            ' LastName is seeded with an empty string rather than left null. FirstName is not
            ' seeded, so a new row fails ValidateRow until a description is typed.
            .SetFocusedRowCellValue(colLastName, "")

        End With
    End Sub

    'Export Locations
    Public Sub ExcelExport(ByVal fileLocation As String) Implements MPPresenter.IMeetingType.ExcelExport, IMaintenanceControlGrid.ExcelExport
        ' The export title ends with the current date in yyyyMMdd form, so exports made on
        ' different days get different titles.
        MainForm.ExportReportToExcel(GridView1, String.Format("Data Maintenance - Meeting Types ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
    End Sub

    'PRINT GRID
    Public Sub PrintGrid() Implements MPPresenter.IMeetingType.PrintGrid, IMaintenanceControlGrid.PrintGrid
        ' The preview is shown only when the grid reports that printing is available; otherwise
        ' the user gets a message instead.
        If Me.MaintenanceGridControl.IsPrintingAvailable Then

            Me.MaintenanceGridControl.ShowPrintPreview()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(
                        "Unable to print list - Please check that a printer is installed and turned on",
                        "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        ' Marking the key handled stops the grid's own delete, so every delete goes through
        ' DeleteRecord's confirmation and integrity check.
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            e.Handled = True
        End If

    End Sub

    Public Function CanDeleteRecord(ByVal RecordID As Guid) As Boolean Implements MPPresenter.IMeetingType.CanDeleteRecord
        Dim RefInt As New MPPresenter.MaintenanceReferentialIntegrity

        ' A new integrity checker is created on each call and asked whether this meeting type's ID
        ' is still referenced elsewhere.
        Return RefInt.OKToDelete(MPPresenter.ApplicationEnums.MaintenanceTables.MeetingType, RecordID)

    End Function


    Public Sub DeleteRecord() Implements MPPresenter.IMeetingType.DeleteRecord, IMaintenanceControlGrid.DeleteRecord
        'Delete current record
        Dim DeleteResult = XtraMessageBox.Show("Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)

        Select Case DeleteResult

            Case DialogResult.OK
                ' The ID and display name come from the focused row, so the delete acts on
                ' whichever row has focus when OK is pressed.
                Dim RecordID As Guid = GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))
                Dim RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))

                If CanDeleteRecord(RecordID) Then
                    Dim row = MeetingTypeList.Client.FindByClientGUID(RecordID)

                    If row IsNot Nothing Then
                        ' DataRow.Delete only marks the row as deleted in the data set. The
                        ' database changes when ApplyChanges calls presenter.Update.
                        row.Delete()
                    End If
                Else
                    ' A record that is still referenced is not deleted. Its ID and name go to the
                    ' host so the user can see what refers to it.
                    _baseMaintenance.ShowDeletionRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.MeetingType, RecordID, RecordName, False)
                End If

            Case DialogResult.Cancel
                Exit Sub
        End Select


    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles MaintenanceGridControl.EmbeddedNavigator.ButtonClick
        ' The Remove button is intercepted for the same reason as the Delete key, so removal
        ' always asks for confirmation.
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            e.Handled = True

        End If

    End Sub

    Public Function HasChanges() As Boolean Implements MPPresenter.IMeetingType.HasChanges, IMaintenanceControlGrid.HasChanges
        ' Ending the current edit first makes an unsaved edit in the focused row count as a
        ' change.
        MeetingTypeBindingSource.EndEdit()
        ' The cast relies on the MeetingTypeList setter having put a DataSet into DataSource.
        Return CType(MeetingTypeBindingSource.DataSource, DataSet).HasChanges

    End Function

    Public Sub ShowRelatedRecords() Implements MPPresenter.IMeetingType.ShowRelatedRecords, IMaintenanceControlGrid.ShowRelatedRecords
        ' These start empty and are filled ByRef from the focused row by GetRecord.
        Dim RecordID As Guid = Guid.Empty
        Dim RecordName As String = String.Empty
        GetRecord(RecordID, RecordName)
        _baseMaintenance.ShowRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.MeetingType, RecordID, RecordName, False)
    End Sub

    Private Sub GetRecord(ByRef RecordID As Guid, ByRef RecordName As String)
        RecordID = GridView1.GetFocusedRowCellValue(GridView1.Columns(IDField))
        RecordName = GridView1.GetFocusedRowCellDisplayText(GridView1.Columns(FieldName))

    End Sub

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements MPPresenter.IMeetingType.MaintenanceGrid, IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return GridView1
        End Get
    End Property

    ''' <summary>
    ''' Each call also resets the row colour and clears any active filter, not just the auto-filter
    ''' row's visibility.
    ''' </summary>
    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements MPPresenter.IMeetingType.SetAutoFilterRow, IMaintenanceControlGrid.SetAutoFilterRow
        GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow

        'Grid Row formatting
        GridView1.Appearance.Row.BackColor = System.Drawing.Color.PowderBlue
        GridView1.Appearance.Row.Options.UseBackColor = True
        GridView1.OptionsView.EnableAppearanceEvenRow = True
        GridView1.OptionsView.EnableAppearanceOddRow = True
        GridView1.ActiveFilter.Clear()

    End Sub

    Private Sub GridView1_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException

        ' NoAction suppresses the grid's own error dialog for an invalid row. The row keeps focus,
        ' and the column error set in ValidateRow shows the user why.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction

    End Sub

    Private Sub GridView1_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles GridView1.ValidateRow


        Dim view As ColumnView = DirectCast(sender, ColumnView)
        Dim colFirstName As DevExpress.XtraGrid.Columns.GridColumn = view.Columns(FieldName)
        Dim FirstName As String = ""
        ' A database null in the cell counts as empty here, so both a null and an empty string
        ' make the row invalid.
        If view.GetRowCellValue(e.RowHandle, colFirstName).GetType().Name <> "DBNull" Then
            FirstName = CStr(view.GetRowCellValue(e.RowHandle, colFirstName))
        End If
        If String.IsNullOrEmpty(FirstName) Then
            e.Valid = False
            view.SetColumnError(colFirstName, "[Meeting Description 1] should not be empty")
        End If

    End Sub
End Class
