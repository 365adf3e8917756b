' Shows a dialog for creating a new task or editing a stored one, keeping the task in the form's
' own XPO unit of work. Each constructor loads or creates the task and then calls PopulateFields,
' which binds the client, user and template lookups and copies the task's values into the editors.
' OK copies the editor values back to the task, copies any attachment through DocumentManagement,
' and commits. Cancel closes without committing. Choosing a template prefills the attachment,
' message and due date.
Imports vellaLix.Data
Imports DevExpress.Xpo
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports MPBF
Imports DevExpress.Data.Filtering
Imports System.IO

Public Class NewTaskView

#Region " Member Variables "
    Private _task As Task
    Private _TaskGUID As Guid
    ''' <summary>
    ''' Owns the task and every Client and TaskTemplate looked up for it, so nothing reaches the
    ''' database until CommitChanges in OK_Button_Click.
    ''' </summary>
    Private _uowTask As UnitOfWork


    Private Property TaskGUID() As Guid
        Get
            Return _TaskGUID
        End Get
        Set(ByVal value As Guid)
            _TaskGUID = value
        End Set
    End Property

#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        'Create new instance of Unit of Work
        _uowTask = New UnitOfWork(XpoDefault.DataLayer)

        'Create new instance of Task object 
        _task = New Task(_uowTask)
        ' A new task starts with the current user as creator. PopulateFields shows that user in
        ' ddUsers, and OK later stores whatever ddUsers then holds.
        _task.CreatedByUserID = My.MyApplication.UserID
        'populate controls
        PopulateFields()

    End Sub

    Public Sub New(ByVal TaskGuid As Guid)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        'Create new instance of Unit of Work
        _uowTask = New UnitOfWork(XpoDefault.DataLayer)

        ' The task is loaded through this form's unit of work, so edits stay pending until OK
        ' commits them.
        _task = _uowTask.GetObjectByKey(Of Task)(TaskGuid)
        _TaskGUID = TaskGuid
        'populate controls
        PopulateFields()

    End Sub


    Private Sub PopulateFields()

        'load Client datasource
        Dim factory As XPView = vwClientList.GetList(False)
        With ddClient.Properties
            .DataSource = factory
            .ForceInitialize()
            .PopulateColumns()
            .BestFitMode = BestFitMode.BestFitResizePopup
            .SearchMode = SearchMode.AutoComplete
            ' The first view property is the key and the second is the display text; the first
            ' column is hidden, so only the name is shown.
            .ValueMember = factory.Properties(0).Name
            .DisplayMember = factory.Properties(1).Name
            .ShowHeader = False
            .Columns(0).Visible = False
        End With

        'load users data source
        Dim facUsers As XPView = vwUsers.GetList
        With ddUsers.Properties
            .DataSource = facUsers
            .ForceInitialize()
            .PopulateColumns()
            .BestFitMode = BestFitMode.BestFitResizePopup
            .SearchMode = SearchMode.AutoComplete
            .Columns(0).Visible = False
            .ValueMember = facUsers.Properties(0).Name
            .DisplayMember = facUsers.Properties(1).Name
            .ShowHeader = False
        End With

        'for CheckedComboBox
        With UsersCCBE.Properties
            ' The checked combo shares the users view with ddUsers. Its EditValue is the string
            ' stored in Task.UserIDs.
            .DataSource = facUsers
            .ValueMember = facUsers.Properties(0).Name
            .DisplayMember = facUsers.Properties(1).Name
        End With

        'load Task Template data source
        Dim tempDatasource As XPCollection(Of TaskTemplate) = New XPCollection(Of TaskTemplate)(_uowTask)
        With TaskTemplateLookupEdit.Properties
            .DataSource = tempDatasource
            .ForceInitialize()
            .PopulateColumns()
            .ValueMember = "TaskTemplateGUID"
            .DisplayMember = "Name"
            ' Only Name stays visible. FileName, DefaultMessage and DefaultDelay remain in the
            ' lookup's columns, so TaskTemplateLookupEdit_EditValueChanged can still read them
            ' with GetColumnValue.
            For Each column As LookUpColumnInfo In TaskTemplateLookupEdit.Properties.Columns
                If column.FieldName <> "Name" Then
                    column.Visible = False
                End If
            Next
        End With

        ' With no client the box stays empty. OK then finds no client, and the attachment is
        ' copied to the shared resource folder instead of a client folder.
        If IsNothing(_task.Client) Then
            ddClient.EditValue = Nothing
        Else
            ddClient.EditValue = _task.Client.ClientGUID
        End If
        DateCompletedDateEdit.EditValue = _task.DateCompleted
        'test for no TaskTemplate
        If Not IsNothing(_task.TaskTemplate) Then
            TaskTemplateLookupEdit.EditValue = _task.TaskTemplate.TaskTemplateGUID
        End If
        UsersCCBE.EditValue = _task.UserIDs

        ' Date.MinValue marks a date that was never set, so the editor is left blank rather than
        ' showing that value.
        If _task.DateCompleted.Equals(Date.MinValue) Then
            DateCompletedDateEdit.EditValue = Nothing
        Else
            DateCompletedDateEdit.EditValue = _task.DateCompleted
        End If

        If _task.DateDue.Equals(Date.MinValue) Then
            DateDueDateEdit.EditValue = Nothing
        Else
            DateDueDateEdit.EditValue = _task.DateDue
        End If

        MessageMemoEdit.EditValue = _task.Message
        ddUsers.EditValue = _task.CreatedByUserID
        lnkAttachment.EditValue = _task.FileAttachment


        CompletedCheckEdit.EditValue = _task.Completed

        ' Syncs the checked items with the UserIDs string once both the data source and the value
        ' are set.
        UsersCCBE.RefreshEditValue()


    End Sub

    Public Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click

        ' A blank user selection stops the save and leaves the form open for correction.
        If String.IsNullOrEmpty(UsersCCBE.EditValue) Then
            XtraMessageBox.Show("No User has been selected to undertake the Task." & vbNewLine & _
                                "Please select at least one User or press 'Cancel'", _
                                "No User selected", _
                                 MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            ' Fetching through _uowTask keeps these references in the same session as the task
            ' being saved.
            _task.Client = _uowTask.FindObject(Of Client)(CriteriaOperator.Parse("ClientGUID = ?", ddClient.EditValue))
            _task.TaskTemplate = _uowTask.FindObject(Of TaskTemplate)(CriteriaOperator.Parse("TaskTemplateGUID = ?", TaskTemplateLookupEdit.EditValue))
            _task.UserIDs = UsersCCBE.EditValue
            _task.Completed = CompletedCheckEdit.EditValue
            _task.DateCompleted = DateCompletedDateEdit.EditValue
            ' A Nothing editor value becomes Date.MinValue when assigned to a Date. So a task
            ' marked completed with its date cleared is saved with today's date.
            If _task.Completed Then
                If _task.DateCompleted.Equals(Date.MinValue) Then
                    _task.DateCompleted = DateAndTime.Today
                End If
            End If
            _task.DateDue = DateDueDateEdit.EditValue
            _task.Message = MessageMemoEdit.EditValue
            _task.CreatedByUserID = ddUsers.EditValue
            _task.FileAttachment = lnkAttachment.EditValue

            'We will need to copy the attachment to the Resource folder relevant to the Client
            If Not String.IsNullOrEmpty(lnkAttachment.EditValue) Then
                'is it a Task for all Clients
                If IsNothing(_task.Client) Then
                    'copy to the resource folder
                    If Not DocumentManagement.CopyFileToResources(lnkAttachment.EditValue) Then
                        ' On a failed copy the form stays open and nothing is committed, although
                        ' the task's fields in the unit of work have already been changed.
                        Exit Sub
                    End If
                Else
                    If Not DocumentManagement.CopyResourceFileToClient(ddClient.EditValue, lnkAttachment.EditValue) Then
                        Exit Sub
                    End If
                End If
                'reset the path name ready to be saved
                _task.FileAttachment = System.IO.Path.GetFileName(lnkAttachment.EditValue)
            End If

            ' Set before the commit and Close, so the caller receives OK once the dialog closes.
            Me.DialogResult = Windows.Forms.DialogResult.OK

            'commit the changes to the database
            If Not IsNothing(_uowTask) Then
                _uowTask.CommitChanges()
            End If
            Me.Close()
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click

        'cancel editing, and leaving the database unchanged
        Me.Close()

    End Sub

    Private Sub DateDueDateEdit_Properties_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles DateDueDateEdit.Properties.ButtonClick
        ' Index 1 is the editor's second button, used here to clear the due date.
        If e.Button.Index = 1 Then
            DateDueDateEdit.EditValue = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Unchecking blanks the completion date. Checking shows the stored date, or today's date when
    ''' none was set. This also runs when PopulateFields assigns CompletedCheckEdit.
    ''' </summary>
    Private Sub CompletedCheckEdit_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompletedCheckEdit.EditValueChanged
        Const CHECKED As Boolean = True

        Select Case CompletedCheckEdit.Checked
            Case Not CHECKED
                DateCompletedDateEdit.EditValue = Nothing
            Case CHECKED
                'Test for no applied date yet
                If Not _task.DateCompleted.Equals(Date.MinValue) Then
                    DateCompletedDateEdit.EditValue = _task.DateCompleted
                Else
                    'its a new note or it has not yet been applied
                    DateCompletedDateEdit.EditValue = DateAndTime.Today
                End If

        End Select


    End Sub

    ''' <summary>
    ''' Attached in NewTaskView_Load rather than with Handles. It overwrites the attachment, the
    ''' message and the due date with the template's defaults. A DefaultDelay of 7 sets the due date
    ''' to today plus 7 days.
    ''' </summary>
    Private Sub TaskTemplateLookupEdit_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fName As Object = TaskTemplateLookupEdit.GetColumnValue("FileName")
        lnkAttachment.EditValue = fName
        MessageMemoEdit.EditValue = TaskTemplateLookupEdit.GetColumnValue("DefaultMessage")
        If Not IsNothing(TaskTemplateLookupEdit.GetColumnValue("DefaultDelay")) Then
            DateDueDateEdit.EditValue = DateAdd(DateInterval.Day, TaskTemplateLookupEdit.GetColumnValue("DefaultDelay"), DateAndTime.Today)
        Else
            DateDueDateEdit.EditValue = Nothing
        End If
    End Sub

    Private Sub NewTaskView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The constructor's PopulateFields has already set the template value by now. Attaching
        ' the handler here keeps an existing task's saved message, attachment and due date from
        ' being replaced with template defaults.
        AddHandler TaskTemplateLookupEdit.EditValueChanged, AddressOf TaskTemplateLookupEdit_EditValueChanged
    End Sub

    Private Sub btnAttachment_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles lnkAttachment.ButtonClick
        Dim filePath As String = DocumentManagement.SelectFileForTask("Task")
        ' "NORESULT" is what SelectFileForTask returns when no file is picked, so the current path
        ' is kept.
        If filePath <> "NORESULT" Then
            lnkAttachment.Text = filePath
        End If

    End Sub

    ''' <summary>
    ''' Opens the attachment in the context of the selected client, then closes without committing,
    ''' so unsaved edits in the dialog are dropped.
    ''' </summary>
    Private Sub btnAttachment_Properties_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles lnkAttachment.Properties.OpenLink
        Dim id As Object = ddClient.EditValue
        If String.Empty.Equals(lnkAttachment.Text) Then
            Exit Sub
        End If
        DocumentManagement.OpenEditResource(lnkAttachment.Text, id)
        Me.Close()
    End Sub

End Class
