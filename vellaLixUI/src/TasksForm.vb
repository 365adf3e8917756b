' Edits one client's tasks in a grid bound to an XPO collection, with a template lookup that fills
' in a task's message, due date and attachment. The lookups, the grid and the template dialog all
' share one UnitOfWork, so edits, deletions and new templates stay pending until CommitChanges
' runs in SaveChanges or after a template is added. The constructor stores the appointment date
' and client first, then InitEditors gives the lookups their data sources, and only then is the
' client lookup given its value. The template lookup's data source also supplies each row's
' background colour.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class TasksForm
    Private _client As Guid
    Private _apptDate As Date
    ''' <summary>
    ''' One unit of work backs every collection on the form, so any commit also saves all other
    ''' pending changes made here.
    ''' </summary>
    Private _session As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
    Private xpcClientTasks As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Task)

    Public Sub New(ByVal ApptDate As Date, ByVal ClientGUID As Guid)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.lueClientName.Enabled = False
        ' Together with Enabled = False, this keeps the client fixed to the one passed in.
        Me.lueClientName.Properties.Buttons(0).Visible = False
        Me.Icon = My.Resources.mp16

        _apptDate = ApptDate
        _client = ClientGUID
        ' Loads only tasks whose Client matches the given GUID, with the latest due date first.
        xpcClientTasks = New DevExpress.Xpo.XPCollection(Of Data.Task)(_session, DevExpress.Data.Filtering.CriteriaOperator.Parse("Client = ?", ClientGUID), New DevExpress.Xpo.SortProperty("DateDue", DevExpress.Xpo.DB.SortingDirection.Descending))
        Me.deCreateDate.EditValue = ApptDate
        Me.UcFormHeader1.Init("Create/Edit Task", False)

        Me.gcTasksAssigned.DataSource = xpcClientTasks
        InitEditors()

        ' Set after InitEditors, so the lookup already has its ClientGUID value member and data
        ' source to find the display name.
        Me.lueClientName.EditValue = ClientGUID
    End Sub

    Private Sub RefreshClientLookup()
        With Me.lueClientName.Properties
            .ValueMember = "ClientGUID"
            .DisplayMember = "FullName"
            .DataSource = New DevExpress.Xpo.XPCollection(Of Data.Client)(_session, Nothing, New DevExpress.Xpo.SortProperty("FullName", DevExpress.Xpo.DB.SortingDirection.Ascending))
            .NullText = String.Empty
            .Columns.Clear()
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FullName", "Client List"))
            .TextEditStyle = TextEditStyles.DisableTextEditor
            .ShowHeader = False
            .ShowFooter = False
            .DropDownRows = 14
            .AllowNullInput = 0
        End With
    End Sub

    Private Sub RefreshPractitionersComboList()

        ' Only users with UserEnabled = 1 can be picked for new assignments.
        Me.repoPractitionersCCBE.DataSource = New DevExpress.Xpo.XPCollection(Of Data.Users)(_session, DevExpress.Data.Filtering.CriteriaOperator.Parse("[UserEnabled] = 1"), New DevExpress.Xpo.SortProperty("UserFirstLastName", DevExpress.Xpo.DB.SortingDirection.Ascending))
        Me.repoPractitionersCCBE.ValueMember = "UserID"
        Me.repoPractitionersCCBE.DisplayMember = "UserFirstLastName"
    End Sub

    Private Sub RefreshTaskTemplates()
        With Me.repoTaskTemplateLUE
            ' Binds the column to the related template's key, so the cell value can match the
            ' lookup's TaskTemplateGUID value member.
            Me.colTaskTemplateGUID.FieldName = "TaskTemplate!Key"
            .DataSource = New DevExpress.Xpo.XPCollection(Of Data.TaskTemplate)(_session, Nothing, New DevExpress.Xpo.SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))

            ' ForceInitialize lets PopulateColumns build a column for every data source field; the
            ' loop then hides all but Name.
            .ForceInitialize()
            .PopulateColumns()
            .ValueMember = "TaskTemplateGUID"
            .DisplayMember = "Name"
            For Each clm As DevExpress.XtraEditors.Controls.LookUpColumnInfo In .Columns
                If Not clm.FieldName = "Name" Then clm.Visible = False
            Next
            .NullText = String.Empty
            .TextEditStyle = TextEditStyles.DisableTextEditor
            .ShowHeader = False
            .ShowFooter = False
            .DropDownRows = 14
            .AllowNullInput = 0
        End With
    End Sub

    Private Sub RefreshPractitionerLookUp()
        With Me.repoPractitionerLUE
            .ValueMember = "UserID"
            .DisplayMember = "UserFirstLastName"
            ' Unlike the combo list, this has no UserEnabled filter, so the lookup can also show
            ' the names of disabled users.
            .DataSource = New DevExpress.Xpo.XPCollection(Of Data.Users)(_session, Nothing, New DevExpress.Xpo.SortProperty("UserFirstLastName", DevExpress.Xpo.DB.SortingDirection.Ascending))
            .NullText = String.Empty
            .Columns.Clear()
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UserFirstLastName", "Practitioner List"))
            .TextEditStyle = TextEditStyles.DisableTextEditor
            .ShowHeader = False
            .ShowFooter = False
            .DropDownRows = 14
            .AllowNullInput = 0
        End With
    End Sub

    Private Sub InitEditors()
        RefreshClientLookup()
        RefreshPractitionersComboList()
        RefreshTaskTemplates()
        RefreshPractitionerLookUp()
    End Sub


#Region " Interface "

    Private Sub gbarAlerts_RefreshList(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A wait dialog stays up while the grid re-reads its data source.
        MainForm.ShowNewWaitDialog("Refreshing List...")
        Me.gcTasksAssigned.RefreshDataSource()
        Me.gcTasksAssigned.Refresh()
        MainForm.HideNewWaitDialog()
    End Sub


    Private Sub gbarAlerts_DeleteRecord(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim result As DialogResult = XtraMessageBox.Show("Are you sure you want to delete this Task?", "Confirm Delete", MessageBoxButtons.OKCancel)

        Select Case result
            Case DialogResult.OK
                With Me.gvTasksAssigned.GridControl
                    ' The binding manager of the focused view's data source gives the task on the
                    ' focused row.
                    Dim bm As BindingManagerBase = .BindingContext.Item(.FocusedView.DataSource)
                    Dim drTask As vellaLix.Data.Task = bm.Current
                    If Not IsNothing(drTask) Then
                        ' Delete only marks the task in the unit of work; it leaves the database
                        ' at the next CommitChanges, and Cancel changes nothing.
                        _session.Delete(drTask)
                    End If
                End With
            Case DialogResult.Cancel

        End Select
    End Sub
#End Region

    Private Sub UcFormHeader1_CustomizeForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles UcFormHeader1.CustomizeForm
        Me.lcMain.ShowCustomizationForm()
    End Sub

    Private Sub beSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles beSave.Click
        SaveChanges()
    End Sub

    Private Sub SaveChanges()
        MainForm.ShowNewWaitDialog("Saving changes...")
        Try
            ' Pushes the value of any open cell editor into its row first, so the last edit is
            ' part of the commit.
            Me.gvTasksAssigned.PostEditor()
            _session.CommitChanges()

        Catch ex As Exception
            ' The wait dialog is closed before the error box, and Exit Sub skips the second close
            ' below.
            MainForm.HideNewWaitDialog()
            XtraMessageBox.Show("Changes could not be saved: " & ex.Message, "Save Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        MainForm.HideNewWaitDialog()
    End Sub

    Private ReadOnly Property CurrentTask() As vellaLix.Data.TaskTemplate
        Get
            If Object.Equals(Me.gvTasksAssigned, Nothing) Then Return Nothing
            ' Negative handles mean the focus is not on a data row, such as the new item row, so
            ' there is no current row.
            If Me.gvTasksAssigned.FocusedRowHandle < 0 Then Return Nothing
            ' TryCast returns Nothing when the focused row is not a TaskTemplate.
            Return TryCast(Me.gvTasksAssigned.GetRow(Me.gvTasksAssigned.FocusedRowHandle), vellaLix.Data.TaskTemplate)
        End Get
    End Property

    Private Sub repoDeleteBE_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repoDeleteBE.ButtonClick
        gbarAlerts_DeleteRecord(sender, e)
    End Sub

    Private Sub beAddNewTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles beAddNewTemplate.Click
        ' The dialog works in the shared session, so its new template is saved by the commit below
        ' along with any pending grid edits.
        Using NewTemplateForm As New TaskTemplateAdd(_session, Nothing)
        NewTemplateForm.ShowDialog()
        If NewTemplateForm.DialogResult = Windows.Forms.DialogResult.OK Then
            ' A template with an empty name is neither committed nor added to the lookup.
            If NewTemplateForm.TaskTemplate.Name = "" Then Exit Sub
            _session.CommitChanges()
            ' Rebuilds the template lookup so the new template can be chosen.
            RefreshTaskTemplates()
        End If
        End Using
    End Sub

    Private Sub gvTasksAssigned_InitNewRow(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles gvTasksAssigned.InitNewRow
        Dim gtv As DevExpress.XtraGrid.Views.Grid.GridView = sender

        ' New rows get this form's client and use the appointment date as their creation date.
        gtv.SetRowCellValue(gtv.FocusedRowHandle, Me.colClientGUID, _client)
        gtv.SetRowCellValue(gtv.FocusedRowHandle, Me.colDateCreated, _apptDate)
    End Sub

    ''' <summary>
    ''' Shared by both lookups: a non-empty template GUID copies its defaults into the focused row,
    ''' otherwise the three fields are cleared.
    ''' </summary>
    Private Sub repoTaskLUE_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles repoTaskLUE.EditValueChanged, repoTaskTemplateLUE.EditValueChanged
        Dim TemplateGuid As Guid = CType(CType(sender, LookUpEdit).EditValue, Guid)

        If Not IsNothing(TemplateGuid) Then
            If Not Guid.Empty.Equals(TemplateGuid) Then
                'Set the Message.
                Dim lookupDataSourceRowIndex As Integer = Me.repoTaskTemplateLUE.GetDataSourceRowIndex("TaskTemplateGUID", TemplateGuid)
                Me.gvTasksAssigned.SetRowCellValue(Me.gvTasksAssigned.FocusedRowHandle, Me.colMessage, Me.repoTaskTemplateLUE.GetDataSourceValue("DefaultMessage", lookupDataSourceRowIndex))
                'Set the Delay
                Dim delay = Me.repoTaskTemplateLUE.GetDataSourceValue("DefaultDelay", lookupDataSourceRowIndex)
                If Not IsNothing(delay) Then
                    ' DefaultDelay counts days after the appointment date; a delay of 14 makes the
                    ' task due two weeks after the appointment.
                    Me.gvTasksAssigned.SetRowCellValue(Me.gvTasksAssigned.FocusedRowHandle, Me.colDateDue, _apptDate.AddDays(delay))
                Else
                    Me.gvTasksAssigned.SetRowCellValue(Me.gvTasksAssigned.FocusedRowHandle, Me.colDateDue, Nothing)
                End If
                'Set the Attachment
                Me.gvTasksAssigned.SetRowCellValue(Me.gvTasksAssigned.FocusedRowHandle, Me.colAttachment, Me.repoTaskTemplateLUE.GetDataSourceValue("FileName", lookupDataSourceRowIndex))
                ' Leaving here skips the reset block below, which only runs when no template is
                ' chosen.
                Exit Sub
            End If
        End If
        'Reset the Message
        Me.gvTasksAssigned.SetRowCellValue(Me.gvTasksAssigned.FocusedRowHandle, Me.colMessage, Nothing)
        'Reset the Delay
        Me.gvTasksAssigned.SetRowCellValue(Me.gvTasksAssigned.FocusedRowHandle, Me.colDateDue, Nothing)
        'Reset the Attachment
        Me.gvTasksAssigned.SetRowCellValue(Me.gvTasksAssigned.FocusedRowHandle, Me.colAttachment, Nothing)

    End Sub

    Private Sub gvTasksAssigned_CustomRowCellEdit(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gvTasksAssigned.CustomRowCellEdit
        Dim gtv As DevExpress.XtraGrid.Views.Grid.GridView = sender

        ' A new row has nothing to delete yet, so it gets the disabled button; saved rows get the
        ' working delete button.
        If e.Column.Name = "colDelete" Then
            If gtv.IsNewItemRow(e.RowHandle) Then
                e.RepositoryItem = Me.repoDisabledBE
            Else
                e.RepositoryItem = Me.repoDeleteBE
            End If
        End If
    End Sub

    Private Sub repoLnkAttachment_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repoLnkAttachment.ButtonClick
        Dim Results As String = DocumentManagement.SelectFileForTask("Task")
        ' "NORESULT" is the value SelectFileForTask returns when no file was chosen.
        If Results = "NORESULT" Then Exit Sub
        ' The file is copied into the client's storage first; if that fails, the cell keeps its
        ' old value.
        If Not DocumentManagement.CopyResourceFileToClient(Me.lueClientName.EditValue, Results) Then Exit Sub
        ' Only the file name is stored, without its folder.
        Me.gvTasksAssigned.SetFocusedRowCellValue(Me.colAttachment, IO.Path.GetFileName(Results))
    End Sub

    Private Sub repoLnkAttachment_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles repoLnkAttachment.OpenLink
        'Make sure a row is selected.
        If Me.gvTasksAssigned.FocusedRowHandle < 0 Then Exit Sub


        Dim ClientGUID As Object = Me.gvTasksAssigned.GetFocusedRowCellValue(Me.colClientGUID)
        ' An empty attachment string means there is nothing to open.
        If String.Empty.Equals(Me.gvTasksAssigned.GetFocusedRowCellValue(Me.colAttachment)) Then Exit Sub

        ' After the resource is opened, pending changes are saved and the form closes.
        DocumentManagement.OpenEditResource(Me.gvTasksAssigned.GetFocusedRowCellValue(Me.colAttachment), ClientGUID)
        'Reset form
        SaveChanges()
        Me.Close()
    End Sub

    Private Sub gvTasksAssigned_RowStyle(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gvTasksAssigned.RowStyle

        Dim gtv As DevExpress.XtraGrid.Views.Grid.GridView = sender
        ' Negative handles are not data rows, so they keep their default style.
        If e.RowHandle < 0 Then Exit Sub

        Dim TemplateID As Object = gtv.GetRowCellValue(e.RowHandle, colTaskTemplateGUID)
        ' The cell may hold the related TaskTemplate object instead of its key; it is reduced to
        ' the GUID so the lookup search below works either way.
        If TypeOf TemplateID Is Data.TaskTemplate Then
            If Not IsNothing(TemplateID) Then
                TemplateID = CType(TemplateID, Data.TaskTemplate).TaskTemplateGUID
            End If
        End If


        Dim lookupDataSourceRowIndex As Integer = Me.repoTaskTemplateLUE.GetDataSourceRowIndex("TaskTemplateGUID", TemplateID)

        ' GetDataSourceRowIndex returns a negative index when no template matches, and the row
        ' then keeps its default look.
        If lookupDataSourceRowIndex >= 0 Then
            Dim myColor As Object = Me.repoTaskTemplateLUE.GetDataSourceValue("Colour", lookupDataSourceRowIndex)
            If Not myColor Is Nothing Then
                ' Colour is read as an ARGB value; HighPriority makes this colour take precedence
                ' over the view's other row appearances.
                e.Appearance.BackColor = System.Drawing.Color.FromArgb(myColor)
                e.HighPriority = True
            End If
        End If

    End Sub

End Class
