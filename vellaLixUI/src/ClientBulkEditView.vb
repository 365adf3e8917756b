' Serves a grid screen for bulk-editing client records inside a maintenance host, splitting the
' work between this view and a ClientBulkEditPresenter that loads, updates and deletes the data.
' The user picks a period in RadioGroup1 and presses btnGetData. PopulateList turns that choice
' into FromDate and ToDate, and GetCriteria turns those dates into a criteria string for
' presenter.GetClientList. The presenter is expected to hand the resulting client collection back
' through ClientBulkEditList, which binds it to the grid. Save, delete, export, print and
' related-record requests arrive through IMaintenanceControlGrid and go to the presenter or to the
' host held in _baseMaintenance.
Imports vellaLix.MPPresenter
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports vellaLix.Data

Public Class ClientBulkEditView
    Implements IClientBulkEdit, IMaintenanceControlGrid

    ''' <summary>
    ''' Host screen that shows related records when a delete is refused or when the user asks for
    ''' them.
    ''' </summary>
    Private _baseMaintenance As IBaseMaintenance
    Private presenter As ClientBulkEditPresenter
    Private _parent As BaseMaintenance


    ''' <summary>
    ''' Placeholders {0} and {1} take yyyy-MM-dd dates bounding the appointment count. The right
    ''' outer join keeps every client whose ClientEntryTypeID is 1, with or without appointments.
    ''' GetCriteria reads only the ClientGUID column from the result.
    ''' </summary>
    Const strSQL_AllClients As String = " SELECT DISTINCT c.ClientGUID, T3.LastName FROM (SELECT ClientGUID, COUNT(AppointmentGUID) AS AppointmentsThisYear FROM Appointments WHERE (AppointmentDate >= '{0}') AND (AppointmentDate < '{1}') AND (AppointmentCancelled = 0) GROUP BY ClientGUID) AS c RIGHT OUTER JOIN Client AS T3 ON c.ClientGUID = T3.ClientGUID LEFT OUTER JOIN Appointments AS T1 ON T3.ClientGUID = T1.ClientGUID LEFT OUTER JOIN Users AS T2 ON T3.ClientPractitionerID = T2.UserID LEFT OUTER JOIN Ethnicity AS T4 ON T4.EthnicityGUID = T3.EthnicityGUID LEFT OUTER JOIN (SELECT ClientGUID, COUNT(AppointmentGUID) AS AppointmentQty, MIN(AppointmentStartTime) AS FirstAppointmentDate, MAX(AppointmentStartTime) AS LastAppointmentDate FROM Appointments AS Appointments_2 GROUP BY ClientGUID) AS a ON a.ClientGUID = T1.ClientGUID LEFT OUTER JOIN (SELECT ClientGUID, COUNT(AppointmentCancelled) AS AppointmentCancelled FROM Appointments AS Appointments_1 WHERE (AppointmentCancelled = 1) GROUP BY ClientGUID) AS b ON b.ClientGUID = T1.ClientGUID WHERE (T3.ClientEntryTypeID = 1) ORDER BY T3.LastName"
    ''' <summary>
    ''' Returns each client with ClientEntryTypeID 1 that has at least one uncancelled appointment
    ''' on or after {0} and before {1}.
    ''' </summary>
    Const strSQL_ClientsByDatePeriod As String = "SELECT   DISTINCT T1.ClientGUID, T3.LastName FROM     Client AS T3 RIGHT OUTER JOIN         Appointments AS T1 ON T3.ClientGUID = T1.ClientGUID WHERE    (T3.ClientEntryTypeID = 1)         AND (T1.AppointmentDate >= '{0}')         AND (T1.AppointmentDate < '{1}')         AND (T1.AppointmentCancelled = 0) ORDER BY T3.LastName;"

    Private _editedList As XPCollection(Of Data.Client)
    ''' <summary>
    ''' Grid column names used to read the focused row's key and display name for delete and
    ''' related-record lookups.
    ''' </summary>
    Const IDField As String = "ClientGUID"
    Const FieldName As String = "ClientFirstLastName"

    Public Sub New(ByVal BaseMaintenance As IBaseMaintenance)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        MaintenanceGridControl.EmbeddedNavigator.Buttons.Append.Enabled = False
        MaintenanceGridControl.EmbeddedNavigator.Buttons.Remove.Enabled = False
        Global.vellaLix.UI.BaseMaintenance.ShowFindPanelAndDisableFilters(Me.MaintenanceGrid)
        presenter = New ClientBulkEditPresenter(Me)

        ' One unit of work backs both lookup lists, so practitioner and health-fund rows come from
        ' the same session.
        Dim uow As New UnitOfWork(XpoDefault.DataLayer)
        repoPractitionerLUE.DataSource = New XPCollection(Of Data.Users)(uow, CriteriaOperator.Parse("UserEnabled = 1"), New SortProperty("UserFirstLastName", DevExpress.Xpo.DB.SortingDirection.Ascending))
        repoPractitionerLUE.ValueMember = "UserID"
        repoPractitionerLUE.DisplayMember = "UserFirstLastName"
        repoPractitionerLUE.Columns.Clear()
        repoPractitionerLUE.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserFirstLastName", "Practitioner"))

        ' Only administrators may change a client's practitioner; for everyone else the column and
        ' its lookup editor are both locked.
        If My.MyApplication.IsAdmin Then
            colPractitioner.OptionsColumn.AllowEdit = True
            repoPractitionerLUE.Enabled = True
        Else
            colPractitioner.OptionsColumn.AllowEdit = False
            repoPractitionerLUE.Enabled = False
        End If

        ddHealthFunds.DataSource = New XPCollection(Of HealthFund)(uow, Nothing, New SortProperty(HealthFund.Fields.HealthFund_.PropertyName, DevExpress.Xpo.DB.SortingDirection.Ascending))
        ddHealthFunds.ValueMember = "HealthFundGUID"
        ddHealthFunds.DisplayMember = "HealthFund_"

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

    Public Property ClientBulkEditList() As XPCollection(Of Data.Client) Implements IClientBulkEdit.ClientBulkEditList
        Get
            Return _editedList
        End Get
        Set(ByVal value As XPCollection(Of Data.Client))
            ' THIS SETS THE GRID DATA ROURCE 
            _editedList = value
            With MaintenanceGridControl
                ' Clearing DataMember makes the grid bind to the collection itself rather than to
                ' a member of it; BestFitColumns then sizes the columns to the newly loaded rows.
                .DataMember = ""
                .DataSource = _editedList
            End With
            GridView1.BestFitColumns()
        End Set
    End Property

    Public Sub AddNew() Implements IMaintenanceControlGrid.AddNew
    End Sub

    Public Sub ApplyChanges() Implements IMaintenanceControlGrid.ApplyChanges
        presenter.Update()
    End Sub

    Public Sub Cancel() Implements IMaintenanceControlGrid.Cancel
    End Sub

    Public Sub ExcelExport(ByVal fileLocation As String) Implements IMaintenanceControlGrid.ExcelExport
        ' The fileLocation argument is not passed on; the export title embeds today's date as
        ' yyyyMMdd.
        MainForm.ExportReportToExcel(GridView1, String.Format("Data Maintenance - Clients ({0})", Format(Date.Now, "yyyyMMdd")), Nothing)
    End Sub

    Public Sub PrintGrid() Implements IMaintenanceControlGrid.PrintGrid
        If MaintenanceGridControl.IsPrintingAvailable Then
            MaintenanceGridControl.ShowPrintPreview()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show( _
              "Unable to print list - Please check that a printer is installed and turned on", _
              "Printing Unavailable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        ' Sends the Delete key through DeleteRecord, so a keyboard delete gets the same
        ' confirmation and integrity check. Handled stops the grid from acting on the key itself.
        If e.KeyCode = Keys.Delete Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Asks the referential-integrity checker whether the client with this GUID can be removed.
    ''' </summary>
    Public Function CanDeleteRecord(ByVal RecordID As System.Guid) As Boolean
        Dim checker As New MPPresenter.MaintenanceReferentialIntegrity
        Return (checker.OKToDelete(MPPresenter.ApplicationEnums.MaintenanceTables.ClientBulkEdit, RecordID))
    End Function

    Public Sub DeleteRecord() Implements IMaintenanceControlGrid.DeleteRecord

        Select Case DevExpress.XtraEditors.XtraMessageBox.Show( _
          "Delete Record?", "Confirm Delete", MessageBoxButtons.OKCancel)
            Case Windows.Forms.DialogResult.OK
                ' If the focused row has no key value, Nothing converts to Guid.Empty, which is
                ' then passed to the integrity check.
                Dim RecordID As Guid = If(Me.GridView1.GetFocusedRowCellValue(Me.GridView1.Columns(IDField)) Is Nothing, Nothing, Me.GridView1.GetFocusedRowCellValue(Me.GridView1.Columns(IDField)))
                Dim RecordName As String = Me.GridView1.GetFocusedRowCellValue(Me.GridView1.Columns(FieldName))
                If CanDeleteRecord(RecordID) Then
                    Dim gc As DevExpress.XtraGrid.GridControl = GridView1.GridControl
                    ' The object to delete is taken from the binding manager's current item for
                    ' the focused view's data source, not rebuilt from the cell values read above.
                    Dim bm As BindingManagerBase = gc.BindingContext(gc.FocusedView.DataSource)
                    Dim clientToDelete As Data.Client = CType(bm.Current, Data.Client)
                    If Not IsNothing(clientToDelete) Then
                        presenter.Delete(clientToDelete)
                    End If
                Else
                    ' When other records still reference the client, nothing is deleted; instead
                    ' the host lists those references under the client's name.
                    _baseMaintenance.ShowDeletionRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.ClientBulkEdit, RecordID, RecordName, False)
                End If

            Case Windows.Forms.DialogResult.Cancel
                Exit Sub

        End Select

    End Sub

    Private Sub MaintenanceGridControl_EmbeddedNavigator_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles MaintenanceGridControl.EmbeddedNavigator.ButtonClick
        ' Intercepts the navigator's Remove button so its removal goes through DeleteRecord;
        ' Handled suppresses the grid's built-in row removal.
        If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Remove Then
            DeleteRecord()
            e.Handled = True
        End If
    End Sub

    Public Function HasChanges() As Boolean Implements IMaintenanceControlGrid.HasChanges
        Return (presenter.HasChanges)
    End Function

    Public Sub ShowRelatedRecords() Implements IMaintenanceControlGrid.ShowRelatedRecords
        Dim RecordID As System.Guid = Guid.Empty
        Dim RecordName As String = String.Empty
        GetRecord(RecordID, RecordName)
        _baseMaintenance.ShowRelatedRecords(MPPresenter.ApplicationEnums.MaintenanceTables.ClientBulkEdit, RecordID, RecordName, False)
    End Sub

    Private Sub GetRecord(ByRef RecordID As System.Guid, ByRef RecordName As String)
        ' Unlike DeleteRecord, the name here is the cell's display text rather than its raw value.
        RecordID = If(Me.GridView1.GetFocusedRowCellValue(Me.GridView1.Columns(IDField)) Is Nothing, Nothing, Me.GridView1.GetFocusedRowCellValue(Me.GridView1.Columns(IDField)))
        RecordName = Me.GridView1.GetFocusedRowCellDisplayText(Me.GridView1.Columns(FieldName))
    End Sub

    Public ReadOnly Property MaintenanceGrid() As DevExpress.XtraGrid.Views.Grid.GridView Implements IMaintenanceControlGrid.MaintenanceGrid
        Get
            Return Me.GridView1
        End Get
    End Property

    ''' <summary>
    ''' Besides toggling the filter row, this sets the row back colour and odd/even row appearance,
    ''' and clears any active filter.
    ''' </summary>
    Public Sub SetAutoFilterRow(ByVal ShowAutoFilterRow As Boolean) Implements IMaintenanceControlGrid.SetAutoFilterRow
        GridView1.OptionsView.ShowAutoFilterRow = ShowAutoFilterRow
        GridView1.Appearance.Row.BackColor = Color.PowderBlue
        GridView1.Appearance.Row.Options.UseBackColor = True
        GridView1.OptionsView.EnableAppearanceEvenRow = True
        GridView1.OptionsView.EnableAppearanceOddRow = True
        GridView1.ActiveFilter.Clear() ' this also fires ActiveFilterChanged event
    End Sub

    Private _fromDate As Date
    ''' <summary>
    ''' Set by PopulateList and read by GetCriteria as the inclusive lower bound of the appointment
    ''' period.
    ''' </summary>
    Property FromDate() As Date
        Get
            Return _fromDate
        End Get
        Set(ByVal value As Date)
            _fromDate = value
        End Set
    End Property

    Private _toDate As Date
    ''' <summary>
    ''' Exclusive upper bound: PopulateList stores the chosen end day plus one, so appointments on
    ''' that end day are still included.
    ''' </summary>
    Property ToDate() As Date
        Get
            Return _toDate
        End Get
        Set(ByVal value As Date)
            _toDate = value
        End Set
    End Property

    Private Sub btnGetData_Click(sender As System.Object, e As System.EventArgs) Handles btnGetData.Click
        ' Lets pending window messages run before the wait dialog appears and the load starts.
        Application.DoEvents()
        PopulateList()
    End Sub

    Private Sub PopulateList()

        MainForm.ShowNewWaitDialog("Loading data...")
        ' Hides the new-item row, since this screen only edits existing clients.
        GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None

        ' Values 1, 3, 6 and 12 mean that many months back from today. For example, 3 gives
        ' FromDate three months before today and ToDate tomorrow, so today's appointments count.
        ' Value 100 takes the two date editors, again adding a day to the end. Value 0 clears both
        ' dates to the Date default.
        Dim interval As Integer = RadioGroup1.EditValue
        If interval = 0 Then
            ToDate = Nothing
            FromDate = Nothing
        ElseIf interval = 1 Then 'month
            ToDate = DateAdd(DateInterval.Day, 1, Date.Today)
            FromDate = DateAdd(DateInterval.Month, -1, Date.Today)
        ElseIf interval = 3 Then 'month
            ToDate = DateAdd(DateInterval.Day, 1, Date.Today)
            FromDate = DateAdd(DateInterval.Month, -3, Date.Today)
        ElseIf interval = 6 Then 'month
            ToDate = DateAdd(DateInterval.Day, 1, Date.Today)
            FromDate = DateAdd(DateInterval.Month, -6, Date.Today)
        ElseIf interval = 12 Then 'month
            ToDate = DateAdd(DateInterval.Day, 1, Date.Today)
            FromDate = DateAdd(DateInterval.Month, -12, Date.Today)
        ElseIf interval = 100 Then ' date range
            ToDate = DateAdd(DateInterval.Day, 1, dteTo.DateTime)
            FromDate = dteFrom.DateTime
        End If

        ' The Finally block hides the wait dialog even when loading throws. Query errors inside
        ' GetCriteria are caught there and shown separately.
        Try 
            Select Case CInt(RadioGroup1.EditValue)
                Case 0 'All clients
                    presenter.GetClientList(GetCriteria(True))
                Case Else
                   presenter.GetClientList(GetCriteria(False))
            End Select
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Error retrieving Clients.{0}{1}", vbNewLine, ex.Message), "Client List Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MainForm.HideNewWaitDialog()
        End Try

    End Sub

    Private Function GetCriteria(All As Boolean) As String
        ' The "all clients" choice needs no query and returns a plain criteria string.
        If CInt(RadioGroup1.EditValue) = 0 Then
            Return "ClientEntryTypeID = 1"
        Else

            Dim strSQL As String
            If All Then
                ' This branch bounds the query by the current calendar year, from the first of
                ' January up to but not including the next first of January.
                strSQL = String.Format(strSQL_AllClients, Format(New Date(Now.Year, 1, 1), "yyyy-MM-dd"), Format(New Date(Now.Year + 1, 1, 1), "yyyy-MM-dd"))
            Else
                ' Only the first two arguments fill placeholders in strSQL_ClientsByDatePeriod;
                ' the two year bounds are not referenced by that query.
                strSQL = String.Format(strSQL_ClientsByDatePeriod, Format(FromDate, "yyyy-MM-dd"), Format(ToDate, "yyyy-MM-dd"), Format(New Date(Now.Year, 1, 1), "yyyy-MM-dd"), Format(New Date(Now.Year + 1, 1, 1), "yyyy-MM-dd"))
            End If

            Dim dt As New DataTable
            Dim Cmd As IDbCommand = MPLicense.Config.getDBCommand()
            Try

                With Cmd
                    .CommandType = CommandType.Text
                    ' A timeout of zero lets the command run without a time limit.
                    .CommandTimeout = 0
                    .CommandText = strSQL

                    .Connection.Open()
                    dt.Load(.ExecuteReader)
                End With

            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "ClientBulkEditView")
            Finally
                ' The connection is closed whether or not the query succeeded. A failed query
                ' leaves dt empty, so the function then returns an empty string.
                Cmd.Connection.Close()
            End Try

            Dim sb As New System.Text.StringBuilder

            sb.Length = 0

            ' Each returned GUID becomes one equality test joined by OR. For GUIDs g1 and g2 the
            ' builder holds "ClientGUID = 'g1' OR ClientGUID = 'g2' OR ", and the Substring below
            ' cuts the final four characters, " OR ". With no rows there is nothing to trim, so an
            ' empty string is returned instead.
            If dt.Rows.Count > 0 Then
                For Each row As DataRow In dt.Rows
                    sb.Append(String.Format("ClientGUID = '{0}' OR ", row.Item(IDField)))
                Next
            Else
                Return ""
            End If

            Return (String.Format("{0}", sb.ToString).Substring(0, sb.Length - 4))

        End If
    End Function

    Private Sub RadioGroup1_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles RadioGroup1.EditValueChanged
        Dim interval As Integer = RadioGroup1.EditValue
        ' The From and To editors only matter for the custom date-range choice, so they are
        ' enabled just for value 100.
        If interval = 100 Then
            dteTo.Enabled = True
            dteFrom.Enabled = True
        Else
            dteTo.Enabled = False
            dteFrom.Enabled = False
        End If
    End Sub

    Private Sub chkFilter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilter.CheckedChanged
        GridView1.OptionsView.ShowAutoFilterRow = chkFilter.Checked
    End Sub

End Class
