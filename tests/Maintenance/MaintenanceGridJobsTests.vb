' Drives the maintenance lists through their grids inside the fresh program domain that
' ProgramDomain.Run builds for each Fact. Each Fact passes one Shared step to Run and compares the
' Object array that the step handed to SetResult, in the same order. Steps that need existing rows
' insert them straight into the solo database before the list opens. The step then opens the list
' through OpenMaintenance and works the grid by its navigator, by its cell editor, or by calling
' protected Control handlers through reflection. Finally it presses Apply and reads the stored
' rows back with Query.
Imports System.Windows.Forms
Imports Xunit

' Data maintenance lists edited in their grids as a user edits them, behind the login on a fresh
' solo database: a row added through the grid's navigator, typed into, and checked when the focus moves on.
Public Class MaintenanceGridJobsTests

    ' A meeting type added with an empty description is refused (the cell shows why) and nothing is
    ' saved; typed in, it is saved by Apply with the type the list gives new rows.
    <Fact>
    Public Sub MeetingTypes_ANewTypeIsCheckedAndKeepsItsType()
        ' The expected entries follow the SetResult order below: the empty row refused with its
        ' cell's message, none counted, then accepted, the typed text, 2, and an empty join
        ' meaning no message box appeared.
        Assert.Equal(New Object() {False, "[Meeting Description 1] should not be empty", 0, True, "Initial visit", 2, ""}, ProgramDomain.Run(AddressOf AddMeetingType))
    End Sub

    ''' <summary>
    ''' Validation runs twice on the same appended row. The first run happens before anything is
    ''' typed, so it checks an empty description. The second runs after the text is set, so the two
    ''' results show the same row refused and then accepted.
    ''' </summary>
    Private Shared Sub AddMeetingType()
        ' OpenMaintenance takes the AppComponent value of a shipped MaintenanceItems row, not the
        ' caption the user sees.
        Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance("MeetingTypeView")
        Dim list As vellaLix.UI.MeetingTypeView = host.PanelControl1.Controls.OfType(Of vellaLix.UI.MeetingTypeView)().First()
        Dim grid As DevExpress.XtraGrid.GridControl = list.MaintenanceGridControl
        ' DoClick on the Append button adds a row as the navigator's button would, with no mouse
        ' event needed.
        grid.EmbeddedNavigator.Buttons.DoClick(grid.EmbeddedNavigator.Buttons.Append)
        Dim emptyAccepted As Boolean = list.ValidateChildren()
        ' Read straight after the refused validation, while the current row still carries the
        ' error.
        Dim errorText As String = grid.CurrentRow.Cells(0).ErrorText
        ' Counted before typing and before Apply, so the expected 0 shows that the refused row was
        ' never stored.
        Dim savedBefore As Integer = Query("SELECT [ClientGUID] FROM [Client]").Rows.Count
        ' Opening the editor here is what gives EditingControl a value for the next line.
        grid.BeginEdit(True)
        grid.EditingControl.Text = "Initial visit"
        ' Validating again after typing lets the focus check pass on the row that failed before.
        Dim accepted As Boolean = list.ValidateChildren()
        host.btnApply.PerformClick()
        Dim saved As DataRow = Query("SELECT [FirstName], [ClientEntryTypeID] FROM [Client]").Rows(0)
        ' Messages was cleared by OpenMaintenance, so joining it with "|" gives an empty string
        ' when no box was shown while the list was in use.
        ProgramDomain.SetResult(emptyAccepted, errorText, savedBefore, accepted, saved(0), CInt(saved(1)), String.Join("|", ProgramDomain.Messages))
    End Sub

    ' A click on the new-item row that nothing is typed in adds no meeting type; one typed in is saved by
    ' Apply with the type the list gives new rows.
    <Fact>
    Public Sub MeetingTypes_AnUntouchedNewItemRowIsDropped()
        ' Expected: no grid rows left after the untouched row is validated, one stored row, its
        ' text, 2, and no message boxes.
        Assert.Equal(New Object() {0, 1, "Initial visit", 2, ""}, ProgramDomain.Run(AddressOf AddThroughNewItemRow))
    End Sub

    Private Shared Sub AddThroughNewItemRow()
        Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance("MeetingTypeView")
        Dim list As vellaLix.UI.MeetingTypeView = host.PanelControl1.Controls.OfType(Of vellaLix.UI.MeetingTypeView)().First()
        Dim grid As DevExpress.XtraGrid.GridControl = list.MaintenanceGridControl
        ' The press point lies 40 pixels from the left and 4 pixels above the bottom of the column
        ' header band; with a header height of 23 it is (40, 19).
        Dim band As New MouseEventArgs(MouseButtons.Left, 1, 40, grid.ColumnHeadersHeight - 4, 0)
        ' This first press, followed by validation with nothing typed, is what must leave no row
        ' behind; rowsLeft is read right after it.
        MouseDown(grid, band)
        list.ValidateChildren()
        Dim rowsLeft As Integer = grid.RowCount
        ' EditingControl.Text is set after these two presses without any BeginEdit call, so the
        ' step depends on them leaving an editor open.
        MouseDown(grid, band)
        MouseDown(grid, band)
        grid.EditingControl.Text = "Initial visit"
        list.ValidateChildren()
        host.btnApply.PerformClick()
        Dim saved As DataTable = Query("SELECT [FirstName], [ClientEntryTypeID] FROM [Client]")
        ' If Apply stored nothing, Rows(0) throws inside DoCallBack; Run's Finally still unloads
        ' the domain and deletes its folder.
        ProgramDomain.SetResult(rowsLeft, saved.Rows.Count, saved.Rows(0)(0), CInt(saved.Rows(0)(1)), String.Join("|", ProgramDomain.Messages))
    End Sub

    ' A click on the occupations' new-item row (a DataSet's list) gives a row to type into, the rows there
    ' before still shown; the text typed is stored by Apply, which takes the focus from the grid.
    <Fact>
    Public Sub Occupations_ARowTypedInTheNewItemRowIsStored()
        ' 2 is the grid's row count after Apply. The stored names come back sorted and joined with
        ' "|".
        Assert.Equal(New Object() {2, "Nurse|Teacher"}, ProgramDomain.Run(AddressOf TypeOccupation))
    End Sub

    Private Shared Sub TypeOccupation()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' Nurse is stored before the list opens, so the grid starts with an existing row
            ' beside the new-item row. The single ? takes the Guid that follows.
            SoloDatabase.Execute(con, "INSERT INTO [Occupations] ([OccupationGUID], [Occupation]) VALUES (?, 'Nurse')", Guid.NewGuid())
        End Using
        Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance("OccupationsView")
        Dim grid As DevExpress.XtraGrid.GridControl = host.PanelControl1.Controls.OfType(Of vellaLix.UI.OccupationsView)().First().MaintenanceGridControl
        Dim band As New MouseEventArgs(MouseButtons.Left, 1, 40, grid.ColumnHeadersHeight - 4, 0)
        MouseDown(grid, band)
        ' A press followed by a click at the same point reproduces a user's click. OnMouseClick is
        ' protected, so it is reached through reflection on Control.
        GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {band})
        grid.EditingControl.Text = "Teacher"
        ' Leave is raised while the cell still holds "Teacher" and before Apply, as when the focus
        ' moves off the grid.
        GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {EventArgs.Empty})
        host.btnApply.PerformClick()
        ' ORDER BY fixes the joined result as Nurse before Teacher, whatever order the rows were
        ' stored in.
        Dim saved As IEnumerable(Of String) = Query("SELECT [Occupation] FROM [Occupations] ORDER BY [Occupation]").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0)))
        ProgramDomain.SetResult(grid.RowCount, String.Join("|", saved))
    End Sub

    ' An account typed into the row the navigator adds is stored by Apply while its cell is still being edited.
    <Fact>
    Public Sub Accounts_ANewAccountStillBeingTypedIsSavedByApply()
        Assert.Equal(New Object() {"Rent", ""}, ProgramDomain.Run(AddressOf AddAccount))
    End Sub

    ''' <summary>
    ''' Unlike the meeting-type step, nothing validates before Apply: the editor still holds "Rent"
    ''' when Apply is pressed.
    ''' </summary>
    Private Shared Sub AddAccount()
        Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance("AccountView")
        Dim grid As DevExpress.XtraGrid.GridControl = host.PanelControl1.Controls.OfType(Of vellaLix.UI.AccountView)().First().MaintenanceGridControl
        grid.EmbeddedNavigator.Buttons.DoClick(grid.EmbeddedNavigator.Buttons.Append)
        grid.BeginEdit(True)
        grid.EditingControl.Text = "Rent"
        host.btnApply.PerformClick()
        ' ToString, unlike CStr, does not fail on a DBNull name. Several accounts would come back
        ' joined by "|".
        ProgramDomain.SetResult(String.Join("|", Query("SELECT [AccountName] FROM [Account]").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString())), String.Join("|", ProgramDomain.Messages))
    End Sub

    ' An account renamed in its grid and not applied is asked about as the list closes, and Yes saves it.
    <Fact>
    Public Sub Accounts_ARenameNotAppliedIsAskedAboutOnClose()
        ' The first entry is the box text as ProgramDomain's idle handler records it, "caption:
        ' text". Lease is the stored name after the answer Yes.
        Assert.Equal(New Object() {"Unsaved changes in list: Save changes?", "Lease"}, ProgramDomain.Run(AddressOf CloseRenamedAccount))
    End Sub

    Private Shared Sub CloseRenamedAccount()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Account] ([AccountGUID], [AccountName]) VALUES (?, 'Rent')", Guid.NewGuid())
        End Using
        Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance("AccountView")
        Dim list As vellaLix.UI.AccountView = host.PanelControl1.Controls.OfType(Of vellaLix.UI.AccountView)().First()
        Dim grid As DevExpress.XtraGrid.GridControl = list.MaintenanceGridControl
        ' The name cell is found by DataPropertyName rather than by position, so the edit lands on
        ' the name whatever the column order.
        grid.CurrentCell = grid.Rows(0).Cells(grid.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DataPropertyName = "AccountName").Index)
        grid.BeginEdit(True)
        grid.EditingControl.Text = "Lease"
        ' Validation commits the rename to the row without Apply, which leaves an unapplied change
        ' for Close to ask about.
        list.ValidateChildren()
        ' Cleared here so the result holds only the boxes raised by closing, not any shown while
        ' opening or editing.
        ProgramDomain.Messages.Clear()
        ' The idle handler reads Answer each time it answers a box, so Yes must be set before
        ' Close; the default OK would not save.
        ProgramDomain.Answer = DialogResult.Yes
        host.Close()
        ProgramDomain.SetResult(String.Join("|", ProgramDomain.Messages), Query("SELECT [AccountName] FROM [Account]").Rows(0)(0))
    End Sub

    ' A click on a row's indicator focuses that row, so the list deletes the payment type clicked.
    <Fact>
    Public Sub PaymentTypes_TheRowWhoseIndicatorIsClickedIsDeleted()
        ' Expected: one payment type left, the clicked one not among the rows left, and the single
        ' delete confirmation.
        Assert.Equal(New Object() {1, False, "Confirm Delete: Delete Record?"}, ProgramDomain.Run(AddressOf DeleteClickedPaymentType))
    End Sub

    Private Shared Sub DeleteClickedPaymentType()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [PaymentTypes] ([PaymentTypeGUID], [PaymentType]) VALUES (?, 'Cash')", Guid.NewGuid())
            SoloDatabase.Execute(con, "INSERT INTO [PaymentTypes] ([PaymentTypeGUID], [PaymentType]) VALUES (?, 'Card')", Guid.NewGuid())
        End Using
        Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance("PaymentTypesView")
        Dim list As vellaLix.UI.PaymentTypesView = host.PanelControl1.Controls.OfType(Of vellaLix.UI.PaymentTypesView)().First()
        Dim grid As DevExpress.XtraGrid.GridControl = list.MaintenanceGridControl
        ' Takes whichever of the two rows is not current: row 1 if row 0 is current, otherwise row
        ' 0. The delete can then only hit the clicked row if the click moved the focus.
        Dim clicked As DataGridViewRow = grid.Rows(If(grid.CurrentCellAddress.Y = 0, 1, 0))
        ' The name is read before the delete so the step can check afterwards that it is gone.
        Dim name As Object = clicked.Cells(0).Value
        ' Column index -1 gives the row's indicator cell. The press lands 4 pixels inside its
        ' top-left corner, so a rectangle at (0, 24) gives a press at (4, 28).
        Dim indicator As System.Drawing.Rectangle = grid.GetCellDisplayRectangle(-1, clicked.Index, False)
        MouseDown(grid, New MouseEventArgs(MouseButtons.Left, 1, indicator.X + 4, indicator.Y + 4, 0))
        ' The confirmation box this raises is answered by ProgramDomain's idle handler with the
        ' default OK.
        list.DeleteRecord()
        host.btnApply.PerformClick()
        Dim left As List(Of Object) = Query("SELECT [PaymentType] FROM [PaymentTypes]").Rows.Cast(Of DataRow)().Select(Function(r) r(0)).ToList()
        ProgramDomain.SetResult(left.Count, left.Contains(name), String.Join("|", ProgramDomain.Messages))
    End Sub

    ''' <summary>
    ''' OnMouseDown is protected on Control, so reflection calls it directly with the given
    ''' arguments in place of a real mouse press.
    ''' </summary>
    Private Shared Sub MouseDown(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal e As MouseEventArgs)
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {e})
    End Sub

    ' A title's gender shows in its lookup column, and another picked from its list is saved by Apply.
    <Fact>
    Public Sub Titles_TheGenderIsShownAndPickedFromItsList()
        ' F is the text the lookup column shows for the stored row; M is the value stored after
        ' Apply.
        Assert.Equal(New Object() {"F", "M"}, ProgramDomain.Run(AddressOf PickGender))
    End Sub

    Private Shared Sub PickGender()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Titles] ([TitleGUID], [Title], [TitleGender]) VALUES (?, 'Mrs', 'F')", Guid.NewGuid())
        End Using
        Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance("TitlesView")
        Dim grid As DevExpress.XtraGrid.GridControl = host.PanelControl1.Controls.OfType(Of vellaLix.UI.TitlesView)().First().MaintenanceGridControl
        Dim mrs As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) Equals(r.Cells(0).Value, "Mrs"))
        ' Read before any edit, so it is the text displayed for the stored 'F'.
        Dim shown As Object = mrs.Cells(1).FormattedValue
        grid.CurrentCell = mrs.Cells(1)
        grid.BeginEdit(True)
        ' Single throws unless the grid has exactly one LookUpEdit child once the gender cell's
        ' editor is open.
        Dim list As DevExpress.XtraEditors.LookUpEdit = grid.Controls.OfType(Of DevExpress.XtraEditors.LookUpEdit)().Single()
        ' The item is picked by its exact text, as a user would choose it from the list.
        list.SelectedIndex = list.FindStringExact("M")
        host.btnApply.PerformClick()
        ProgramDomain.SetResult(shown, Query("SELECT [TitleGender] FROM [Titles] WHERE [Title] = 'Mrs'").Rows(0)(0))
    End Sub

    ' A referrer added through the grid's navigator starts active and is saved by Apply with the name
    ' typed in its detail form, the fields left empty saved empty.
    <Fact>
    Public Sub Referrers_ANewReferrerIsSavedWithItsEmptyFields()
        ' Expected: validation passes, both names are stored, inactive is False, the organisation
        ' is stored as NULL, and no message box appears.
        Assert.Equal(New Object() {True, "Jane", "Smith", False, True, ""}, ProgramDomain.Run(AddressOf AddReferrer))
    End Sub

    Private Shared Sub AddReferrer()
        Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance("ReferrersMainView")
        Dim list As vellaLix.UI.ReferrersMainView = host.PanelControl1.Controls.OfType(Of vellaLix.UI.ReferrersMainView)().First()
        Dim grid As DevExpress.XtraGrid.GridControl = list.MaintenanceGridControl
        grid.EmbeddedNavigator.Buttons.DoClick(grid.EmbeddedNavigator.Buttons.Append)
        ' The names go into the list's detail text edits, not into grid cells; the stored row
        ' shows whether they reach it.
        list.ReferrerFirstNameTextEdit.Text = "Jane"
        list.ReferrerLastNameTextEdit.Text = "Smith"
        Dim accepted As Boolean = list.ValidateChildren()
        host.btnApply.PerformClick()
        ' IsDBNull tells a NULL organisation apart from an empty string.
        Dim saved As DataRow = Query("SELECT [ReferrerFirstName], [ReferrerLastName], [ReferrerInactive], [ReferrerOrganisation] FROM [Referrers]").Rows(0)
        ProgramDomain.SetResult(accepted, saved(0), saved(1), CBool(saved(2)), IsDBNull(saved(3)), String.Join("|", ProgramDomain.Messages))
    End Sub

    ' A click on the referrers' new-item row that nothing is typed in, left for Apply, stores no referrer.
    <Fact>
    Public Sub Referrers_AnUntouchedNewItemRowIsNotStored()
        ' Expected: no row in the grid and none in the table.
        Assert.Equal(New Object() {0, 0}, ProgramDomain.Run(AddressOf LeaveANewReferrerRow))
    End Sub

    Private Shared Sub LeaveANewReferrerRow()
        Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance("ReferrersMainView")
        Dim list As vellaLix.UI.ReferrersMainView = host.PanelControl1.Controls.OfType(Of vellaLix.UI.ReferrersMainView)().First()
        Dim grid As DevExpress.XtraGrid.GridControl = list.MaintenanceGridControl
        ' The press uses the same header-band point as the meeting-type step, and nothing is typed
        ' before Leave and Apply.
        MouseDown(grid, New MouseEventArgs(MouseButtons.Left, 1, 40, grid.ColumnHeadersHeight - 4, 0))
        GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {EventArgs.Empty})
        host.btnApply.PerformClick()
        ProgramDomain.SetResult(grid.RowCount, Query("SELECT [ReferrerGUID] FROM [Referrers]").Rows.Count)
    End Sub

    ' A new referrer's grid row is drawn again once the names typed in its detail form reach it.
    <Fact>
    Public Sub Referrers_ANewReferrersRowShowsItsName()
        Assert.Equal(New Object() {True, "Smith"}, ProgramDomain.Run(AddressOf NameReferrer))
    End Sub

    Private Shared Sub NameReferrer()
        Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance("ReferrersMainView")
        Dim list As vellaLix.UI.ReferrersMainView = host.PanelControl1.Controls.OfType(Of vellaLix.UI.ReferrersMainView)().First()
        Dim grid As DevExpress.XtraGrid.GridControl = list.MaintenanceGridControl
        grid.EmbeddedNavigator.Buttons.DoClick(grid.EmbeddedNavigator.Buttons.Append)
        ' Captured right after Append, while the appended row is the current one.
        Dim row As DataGridViewRow = grid.CurrentRow
        Dim drawn As Boolean = False
        ' The handler sets drawn once any invalidated rectangle contains the row's whole display
        ' rectangle, and OrElse keeps it True through later partial repaints. It is attached after
        ' Append, so the repaint caused by adding the row does not count.
        AddHandler grid.Invalidated, Sub(sender, e) drawn = drawn OrElse e.InvalidRect.Contains(grid.GetRowDisplayRectangle(row.Index, False))
        list.ReferrerLastNameTextEdit.Text = "Smith"
        list.ValidateChildren()
        host.btnApply.PerformClick()
        ' The last-name cell is found by DataPropertyName and read as displayed, not as its raw
        ' value.
        ProgramDomain.SetResult(drawn, row.Cells.Cast(Of DataGridViewCell)().First(Function(c) c.OwningColumn.DataPropertyName = "ReferrerLastName").FormattedValue)
    End Sub

    ' A list exported to Excel is an Open XML workbook with the list's column captions and rows.
    <Fact>
    Public Sub TaskTemplates_TheExportIsAWorkbookOfTheList()
        ' The first entry checks the header caption. The second checks that there are exactly two
        ' rows and that the second holds the seeded template.
        Assert.Equal(New Object() {True, True}, ProgramDomain.Run(AddressOf ExportTaskTemplates))
    End Sub

    Private Shared Sub ExportTaskTemplates()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [TaskTemplate] ([TaskTemplateGUID], [Name], [DefaultDelay]) VALUES (?, 'Recall', 7)", Guid.NewGuid())
        End Using
        Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance("TaskTemplatesView")
        ' The workbook goes in the domain's own folder, which Run deletes once the test ends.
        Dim file As String = IO.Path.Combine(ProgramDomain.Folder, "Task Templates.xlsx")
        host.PanelControl1.Controls.OfType(Of vellaLix.UI.TaskTemplateView)().First().ExcelExport(file)
        ' Opened read-only (isEditable False), so checking the file cannot change it.
        Using book As DocumentFormat.OpenXml.Packaging.SpreadsheetDocument = DocumentFormat.OpenXml.Packaging.SpreadsheetDocument.Open(file, False)
            Dim rows As List(Of List(Of String)) = book.WorkbookPart.WorksheetParts.Single().Worksheet.Descendants(Of DocumentFormat.OpenXml.Spreadsheet.Row)().
                Select(Function(r) r.Elements(Of DocumentFormat.OpenXml.Spreadsheet.Cell)().Select(Function(c) c.InnerText).ToList()).ToList()
            ' The count of 2 is the caption row plus the Recall row. AndAlso keeps rows(1) from
            ' being read when fewer rows exist.
            ProgramDomain.SetResult(rows(0).Contains("Task Name"), rows.Count = 2 AndAlso rows(1).Contains("Recall"))
        End Using
    End Sub

    ' A custom list's item renamed in its grid is saved by Apply.
    <Fact>
    Public Sub CustomListItems_ARenamedItemIsSaved()
        Assert.Equal(New Object() {"Squash", ""}, ProgramDomain.Run(AddressOf RenameItem))
    End Sub

    Private Shared Sub RenameItem()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            ' The same Guid keys the list and the item's CustomListGUID, which ties Tennis to
            ' Sport.
            Dim sport As Guid = Guid.NewGuid()
            SoloDatabase.Execute(con, "INSERT INTO [CustomList] ([CustomListGUID], [CustomListDescription], [SystemList]) VALUES (?, 'Sport', 0)", sport)
            SoloDatabase.Execute(con, "INSERT INTO [CustomListItem] ([CustomListItemGUID], [CustomListGUID], [ItemName]) VALUES (?, ?, 'Tennis')", Guid.NewGuid(), sport)
        End Using
        Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance("CustomListItemView")
        Dim list As vellaLix.UI.CustomListItemView = host.PanelControl1.Controls.OfType(Of vellaLix.UI.CustomListItemView)().First()
        Dim grid As DevExpress.XtraGrid.GridControl = list.MaintenanceGridControl
        grid.CurrentCell = grid.Rows(0).Cells(grid.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DataPropertyName = "ItemName").Index)
        ' Cleared after the list opens, so only boxes raised by editing and Apply reach the
        ' result.
        ProgramDomain.Messages.Clear()
        grid.BeginEdit(True)
        grid.EditingControl.Text = "Squash"
        list.ValidateChildren()
        host.btnApply.PerformClick()
        ProgramDomain.SetResult(Query("SELECT [ItemName] FROM [CustomListItem]").Rows(0)(0), String.Join("|", ProgramDomain.Messages))
    End Sub

    ' Related Records on a state's row lists the postcodes in that state.
    <Fact>
    Public Sub StatesAndRegions_RelatedRecordsListTheStatesPostcodes()
        ' Of the two postcodes stored under different StateID values, one is expected in the NSW
        ' window, with no message box.
        Assert.Equal(New Object() {"Related Records - StateRegion - NSW", 1, ""}, ProgramDomain.Run(AddressOf ShowStatesPostcodes))
    End Sub

    Private Shared Sub ShowStatesPostcodes()
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, "INSERT INTO [Postcode] ([PostcodeGUID], [Suburb], [Postcode], [StateID]) VALUES (?, 'Newtown', '2042', 2)", Guid.NewGuid())
            SoloDatabase.Execute(con, "INSERT INTO [Postcode] ([PostcodeGUID], [Suburb], [Postcode], [StateID]) VALUES (?, 'Carlton', '3053', 3)", Guid.NewGuid())
        End Using
        Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance("StateRegionView")
        Dim grid As DevExpress.XtraGrid.GridControl = host.PanelControl1.Controls.OfType(Of vellaLix.UI.StateRegionView)().First().MaintenanceGridControl
        ' Takes the first cell anywhere in the grid whose value is exactly "NSW", so the current
        ' row becomes that state's.
        grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).First(Function(c) Equals(c.Value, "NSW"))
        Dim title As String = Nothing
        ' Stays -1, and title stays Nothing, if no visible RelatedRecords window ever appears.
        Dim rows As Integer = -1
        ' The handler runs while the button's click is still in progress. It reads the visible
        ' window's caption and row count, then closes the window so the click can finish.
        Dim look As EventHandler = Sub()
                                       For Each form As vellaLix.UI.RelatedRecords In Application.OpenForms.OfType(Of vellaLix.UI.RelatedRecords)().Where(Function(f) f.Visible).ToList()
                                           title = form.Text
                                           rows = form.RelatedRecords.Rows.Count
                                           form.btnClose.PerformClick()
                                       Next
                                   End Sub
        AddHandler Application.Idle, look
        host.btnRelatedRecords.PerformClick()
        ' Removed once the click returns, so later idle passes in the domain do not close other
        ' RelatedRecords windows.
        RemoveHandler Application.Idle, look
        ProgramDomain.SetResult(title, rows, String.Join("|", ProgramDomain.Messages))
    End Sub

    ''' <summary>
    ''' Each call opens its own connection from the domain's configured database, so it reads what
    ''' Apply has written by then.
    ''' </summary>
    Private Shared Function Query(ByVal sql As String) As DataTable
        Using con As New System.Data.SqlServerCe.SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            Return SoloDatabase.Query(con, sql)
        End Using
    End Function

    ' The list opened from its navigation link (its shipped MaintenanceItems row).
    Private Shared Function OpenMaintenance(ByVal appComponent As String) As vellaLix.UI.BaseMaintenance
        ' Rows(0) throws if the shipped schema has no MaintenanceItems row for the given name.
        Dim caption As String = CStr(Query("SELECT [MaintenanceItemDescription] FROM [MaintenanceItems] WHERE [AppComponent] = '" & appComponent & "'").Rows(0)(0))
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        ' Cleared after the main window opens, so boxes from startup never reach a test's result.
        ProgramDomain.Messages.Clear()
        ' Searches the links of every navigation group and takes the first whose caption equals
        ' the stored description; First throws if none matches.
        Dim link As DevExpress.XtraNavBar.NavBarItemLink = main.NavBarControlMain.Groups.Cast(Of DevExpress.XtraNavBar.NavBarGroup)().SelectMany(Function(g) g.ItemLinks.Cast(Of DevExpress.XtraNavBar.NavBarItemLink)()).First(Function(l) l.Caption = caption)
        main.NavBarControlMain.ClickLink(link)
        ' OpenForm pumps pending events first, then finds the list's host among the open windows
        ' or the main window's MDI children.
        Return ProgramDomain.OpenForm(Of vellaLix.UI.BaseMaintenance)()
    End Function

End Class
