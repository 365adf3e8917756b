' An editable Tasks Master report built on CustomReportBase: the constructor adds the date range
' and a Save button and makes the grid editable. It then creates the presenter and requests the
' client, practitioner and template lists before loading the tasks. The TaskList setter reads
' those three fields to bind the grid's lookup columns, so they must already be filled when it
' runs. Edited tasks are saved with the Save button, or through a Yes/No prompt on closing.
Imports DevExpress.Xpo
Imports vellaLix.Data

''' <summary>
''' Tasks Master report: the tasks due between two dates (and those with no due date); a task
''' marked completed here is saved with Save.
''' </summary>
Public Class TasksMasterReport
    Inherits CustomReportBase
    Implements MPPresenter.ITasksMasterReport

    Private presenter As MPPresenter.TasksMasterReportPresenter
    Private _practitionerList As XPCollection(Of Users)
    Private _clientList As XPCollection(Of Client)
    Private _taskTemplateList As XPCollection(Of TaskTemplate)
    ''' <summary>
    ''' WithEvents lets btnSave_Click attach through its Handles clause.
    ''' </summary>
    Private WithEvents btnSave As New DevExpress.XtraEditors.SimpleButton With {.Text = "Save", .Width = 75}

    Public Sub New()
        MyBase.New("Tasks Master Report")
        AddDateRange()
        AddToBar(btnSave)
        gvReport.OptionsBehavior.Editable = True
        presenter = New MPPresenter.TasksMasterReportPresenter(Me)
        ' These three requests come before LoadReport because the TaskList setter binds lookups
        ' from the fields they fill.
        presenter.GetClientList()
        presenter.GetPractitionerList()
        presenter.GetTaskTemplateList()
        LoadReport()
    End Sub

    Protected Overrides Sub LoadReport()
        presenter.GetTaskList()
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' HasChanges gates the save, so clicking Save with nothing edited does nothing.
        If presenter.HasChanges Then presenter.SaveChanges()
    End Sub

    Private Sub TasksMasterReport_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The prompt offers only Yes and No: No closes without saving, and the close is never
        ' cancelled.
        If presenter.HasChanges AndAlso DevExpress.XtraEditors.XtraMessageBox.Show("Save changes to the tasks?", Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            presenter.SaveChanges()
        End If
    End Sub

    Public WriteOnly Property TaskList() As XPCollection(Of Task) Implements MPPresenter.ITasksMasterReport.TaskList
        Set(ByVal value As XPCollection(Of Task))
            ShowData(value)
            ' CreatedByUserID holds a user ID, which is matched against UserID and shown as the
            ' user's first and last name.
            SetLookup("CreatedByUserID", _practitionerList, "UserID", "UserFirstLastName")
            ' A task's client and template are the objects themselves: shown by their names.
            SetLookup("Client", _clientList, "", "FullName")
            SetLookup("TaskTemplate", _taskTemplateList, "", "Name")
        End Set
    End Property

    Public WriteOnly Property ClientList() As XPCollection(Of Client) Implements MPPresenter.ITasksMasterReport.ClientList
        Set(ByVal value As XPCollection(Of Client))
            _clientList = value
        End Set
    End Property

    Public WriteOnly Property PractitionerList() As XPCollection(Of Users) Implements MPPresenter.ITasksMasterReport.PractitionerList
        Set(ByVal value As XPCollection(Of Users))
            _practitionerList = value
        End Set
    End Property

    Public WriteOnly Property TaskTemplateList() As XPCollection(Of TaskTemplate) Implements MPPresenter.ITasksMasterReport.TaskTemplateList
        Set(ByVal value As XPCollection(Of TaskTemplate))
            _taskTemplateList = value
        End Set
    End Property

    Public Property StartDate() As Date Implements MPPresenter.ITasksMasterReport.StartDate
        Get
            ' The value comes from the date editor that AddDateRange provides and is converted
            ' with CDate.
            Return CDate(dteStart.EditValue)
        End Get
        Set(ByVal value As Date)
            dteStart.EditValue = value
        End Set
    End Property

    Public Property EndDate() As Date Implements MPPresenter.ITasksMasterReport.EndDate
        Get
            Return CDate(dteEnd.EditValue)
        End Get
        Set(ByVal value As Date)
            dteEnd.EditValue = value
        End Set
    End Property
End Class
