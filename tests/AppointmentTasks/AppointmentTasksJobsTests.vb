' Each Fact passes a private helper to ProgramDomain.Run and compares the array it returns with
' the values that helper gives to SetResult. A helper seeds rows with Execute, opens the main
' window and drives one screen through its controls and buttons. It then reads back what the
' screen stored with Query. Execute and Query each open their own SqlCe connection from the
' configured connection string and hand the SQL, with its positional ? values, to SoloDatabase.
' Dialogs that block the click which opens them are filled and closed from an Application.Idle
' handler, which is removed once that click returns.
Imports System.Windows.Forms
Imports Xunit

' The appointment-side jobs (tasks, client appointments, invoicing an appointment) behind the login on a
' fresh solo database, each through the screen's own entry point and buttons.
Public Class AppointmentTasksJobsTests

    ' A new task for user 1, saved with OK, is a Task row created by the logged-in user.
    <Fact>
    Public Sub NewTask_OK_SavesTheTask()
        ' The third value is 1L, not 1, because the helper reports it through CLng; a boxed
        ' Integer never equals a boxed Long, so the array comparison would fail.
        Assert.Equal(New Object() {"1", "Call back", 1L}, ProgramDomain.Run(AddressOf SaveNewTask))
    End Sub

    Private Shared Sub SaveNewTask()
        ProgramDomain.OpenMainWindow()
        Using view As New vellaLix.UI.NewTaskView()
            view.Show()
            view.UsersCCBE.EditValue = "1"
            view.MessageMemoEdit.EditValue = "Call back"
            view.btnOK.PerformClick()
        End Using
        ' The database starts empty, so Rows(0) is the task just saved; if OK saved nothing, this
        ' throws instead of returning a wrong result.
        Dim row As DataRow = Query("SELECT [UserIDs], [Message], [CreatedByUserID] FROM [Task]").Rows(0)
        ProgramDomain.SetResult(row(0), row(1), CLng(row(2)))
    End Sub

    ' A new task for the client picked by name in its client list (a lookup over a view) is saved for
    ' that client.
    <Fact>
    Public Sub NewTask_ForAClientPickedByName_SavesItForTheClient()
        Assert.Equal(New Object() {"33333333-3333-3333-3333-333333333333"}, ProgramDomain.Run(AddressOf SaveClientTask))
    End Sub

    Private Shared Sub SaveClientTask()
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES ('33333333-3333-3333-3333-333333333333', 'Jane', 'Doyle', 1)")
        ProgramDomain.OpenMainWindow()
        Using view As New vellaLix.UI.NewTaskView()
            view.Show()
            ' FindStringExact gives -1 when no item reads "Jane Doyle", which leaves no client
            ' selected and makes the assertion fail.
            view.ddClient.SelectedIndex = view.ddClient.FindStringExact("Jane Doyle")
            view.UsersCCBE.EditValue = "1"
            view.MessageMemoEdit.EditValue = "Call back"
            view.btnOK.PerformClick()
        End Using
        ' ToString lets the stored value match the expected string, whatever type the column comes
        ' back as.
        ProgramDomain.SetResult(Query("SELECT [Client] FROM [Task]").Rows(0)(0).ToString())
    End Sub

    ' The appointment book's client-task grid shows a task's client, through its "Client!Key" column.
    <Fact>
    Public Sub AppointmentBook_ClientTasks_ShowTheTasksClient()
        Assert.Equal(New Object() {"33333333-3333-3333-3333-333333333333"}, ProgramDomain.Run(AddressOf ShowClientTask))
    End Sub

    Private Shared Sub ShowClientTask()
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES ('33333333-3333-3333-3333-333333333333', 'Jane', 'Doyle', 1)")
        Execute("INSERT INTO [Task] ([TaskGUID], [Client], [UserIDs], [Message], [Completed]) VALUES (?, '33333333-3333-3333-3333-333333333333', '1', 'Call back', 0)", Guid.NewGuid().ToString())
        ' The task row inserted above is the only one, so the grid's row 0 is that task.
        ProgramDomain.OpenMainWindow().barbtnitmAppointments.PerformClick()
        Dim book As vellaLix.UI.AppointmentBookView = ProgramDomain.OpenForm(Of vellaLix.UI.AppointmentBookView)()
        ProgramDomain.SetResult(Convert.ToString(book.gvClientTasks.GetRowCellValue(0, book.colClient)))
    End Sub

    ' "Add new Task Template" on a client's task list writes the template named in its dialog.
    <Fact>
    Public Sub TaskList_AddNewTemplate_SavesTheTemplate()
        Assert.Equal(New Object() {"Review", 7L}, ProgramDomain.Run(AddressOf AddTaskTemplate))
    End Sub

    Private Shared Sub AddTaskTemplate()
        ProgramDomain.OpenMainWindow()
        ' The Add click does not return while the template dialog is open, so the dialog is filled
        ' and accepted from Idle. ToList copies the open forms first, because accepting closes the
        ' dialog and changes Application.OpenForms.
        Dim fill As EventHandler = Sub()
                                       For Each dialog As vellaLix.UI.TaskTemplateAdd In Application.OpenForms.OfType(Of vellaLix.UI.TaskTemplateAdd)().ToList()
                                           dialog.Controls.OfType(Of DevExpress.XtraEditors.SpinEdit)().Single().Value = 7
                                           ' SpinEdit and MemoEdit are TextEdit subclasses, so
                                           ' both are excluded to reach the plain name box.
                                           dialog.Controls.OfType(Of DevExpress.XtraEditors.TextEdit)().First(Function(t) Not TypeOf t Is DevExpress.XtraEditors.SpinEdit AndAlso Not TypeOf t Is DevExpress.XtraEditors.MemoEdit).Text = "Review"
                                           dialog.AcceptButton.PerformClick()
                                       Next
                                   End Sub
        AddHandler Application.Idle, fill
        Using tasks As New vellaLix.UI.TasksForm(Today, Guid.NewGuid())
            tasks.Show()
            tasks.beAddNewTemplate.PerformClick()
        End Using
        ' The handler is removed so that later Idle events do not accept another TaskTemplateAdd
        ' dialog.
        RemoveHandler Application.Idle, fill
        Dim row As DataRow = Query("SELECT [Name], [DefaultDelay] FROM [TaskTemplate]").Rows(0)
        ' CLng matches the 7L expected; without it the Integer-versus-Long comparison fails.
        ProgramDomain.SetResult(row(0), CLng(row(1)))
    End Sub

    ' A template picked in the template cell of a client's new task fills in the task's message and due date.
    <Fact>
    Public Sub TaskList_TemplatePicked_FillsTheTask()
        Assert.Equal(New Object() {"Ring the client", Today.AddDays(7)}, ProgramDomain.Run(AddressOf PickTaskTemplate))
    End Sub

    Private Shared Sub PickTaskTemplate()
        Execute("INSERT INTO [TaskTemplate] ([TaskTemplateGUID], [Name], [DefaultDelay], [DefaultMessage]) VALUES ('44444444-4444-4444-4444-444444444444', 'Review', 7, 'Ring the client')")
        ProgramDomain.OpenMainWindow()
        Using tasks As New vellaLix.UI.TasksForm(Today, Guid.NewGuid())
            tasks.Show()
            tasks.gvTasksAssigned.AddNewRow()
            Dim grid As DevExpress.XtraGrid.GridControl = tasks.gcTasksAssigned
            ' The column is found by its Tag holding the colTaskTemplateGUID object, compared by
            ' reference, not by position.
            Dim cell As DataGridViewCell = grid.Rows(0).Cells.Cast(Of DataGridViewCell)().First(Function(c) grid.Columns(c.ColumnIndex).Tag Is tasks.colTaskTemplateGUID)
            grid.CurrentCell = cell
            grid.BeginEdit(True)
            ' After BeginEdit the cell's LookUpEdit is hosted in the grid. Setting it to the
            ' seeded template's Guid should fill the row: message "Ring the client", due date
            ' today plus DefaultDelay 7.
            grid.Controls.OfType(Of DevExpress.XtraEditors.LookUpEdit)().Last().EditValue = New Guid("44444444-4444-4444-4444-444444444444")
            ' Both values are read before Using disposes the form.
            ProgramDomain.SetResult(tasks.gvTasksAssigned.GetRowCellValue(0, tasks.colMessage), tasks.gvTasksAssigned.GetRowCellValue(0, tasks.colDateDue))
        End Using
    End Sub

    ' A client's appointment list shows the client's appointments, and "delete selected" removes the
    ' ticked one once the user says yes.
    <Fact>
    Public Sub ClientAppointments_DeleteSelected_RemovesTheTickedAppointment()
        Assert.Equal(New Object() {2, 1}, ProgramDomain.Run(AddressOf DeleteClientAppointment))
    End Sub

    Private Shared Sub DeleteClientAppointment()
        ProgramDomain.OpenMainWindow()
        Dim client As String = Guid.NewGuid().ToString()
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName]) VALUES (?, ?, ?)", client, "Jo", "Bloggs")
        For Each day As String In {"2026-03-02 09:00:00", "2026-03-09 09:00:00"}
            Execute("INSERT INTO [Appointments] ([AppointmentGUID], [AppointmentDate], [ClientGUID]) VALUES (?, ?, ?)", Guid.NewGuid().ToString(), day, client)
        Next
        ' This is set before the delete click, so the confirmation that the click raises is
        ' answered Yes.
        ProgramDomain.Answer = DialogResult.Yes
        Using view As New vellaLix.UI.ClientAppointmentsView(New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer), client, "Bloggs, Jo")
            view.Show()
            ' This is read before deleting: the two appointments inserted above give 2, and the
            ' expected 1 is counted afterward.
            Dim shown As Integer = view.gvAppointments.RowCount
            ' Ticking sets IsSelected on the row's Appointments object, which delete-selected then
            ' acts on.
            DirectCast(view.gvAppointments.GetRow(0), vellaLix.Data.Appointments).IsSelected = True
            view.sbDeleteSelectedAppointments.PerformClick()
            ProgramDomain.SetResult(shown, Query("SELECT [AppointmentGUID] FROM [Appointments]").Rows.Count)
        End Using
    End Sub


    ' "Create Invoice" for a client billed to a third party opens on the third-party invoice with that
    ' party chosen, and OK hands both on to the invoicing.
    <Fact>
    Public Sub CreateInvoice_ClientBilledToAThirdParty_OffersThatParty()
        Dim result As Object() = ProgramDomain.Run(AddressOf OfferThirdPartyInvoice)
        ' The insurer's Guid is created inside the helper, so it comes back as the fourth value.
        ' It serves as the expected ThirdPartyGUID, and Take(3) drops it from the actual side.
        Assert.Equal(New Object() {DialogResult.OK, CInt(vellaLix.MPPresenter.ApplicationEnums.ClientType.ThirdPartyInvoice), result(3)}, result.Take(3).ToArray())
    End Sub

    Private Shared Sub OfferThirdPartyInvoice()
        ProgramDomain.OpenMainWindow()
        Dim client As String = Guid.NewGuid().ToString()
        Dim insurer As String = Guid.NewGuid().ToString()
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, ?, ?, 3)", insurer, "Health", "Fund")
        ' ThirdPartyBillableGUID links the client to the insurer row inserted just before it.
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ThirdPartyBillableGUID]) VALUES (?, ?, ?, ?)", client, "Jo", "Bloggs", insurer)
        Using dialog As New vellaLix.UI.CreateInvoice(New Guid(client))
            dialog.Show()
            dialog.btnOK.PerformClick()
            ' CInt turns the enum into an Integer so it equals the CInt expected value.
            ProgramDomain.SetResult(dialog.DialogResult, CInt(dialog.ClientOrThirdPartyInvoice), dialog.ThirdPartyGUID, New Guid(insurer))
        End Using
    End Sub

    ''' <summary>
    ''' The ? placeholders are filled from values in order. The connection is closed when Using
    ''' exits, so the write is done before the screen runs.
    ''' </summary>
    Private Shared Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, sql, values)
        End Using
    End Sub

    ''' <summary>
    ''' The table is returned from inside Using, and the connection closes as the function exits.
    ''' </summary>
    Private Shared Function Query(ByVal sql As String) As DataTable
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            Return SoloDatabase.Query(con, sql)
        End Using
    End Function

End Class
