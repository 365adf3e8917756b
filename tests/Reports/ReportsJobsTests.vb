Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports Xunit

' Client reports and data maintenance (J81-J85, J90-J103), each reached from the main window's
' navigation links behind the login, on a fresh solo database.
Public Class ReportsJobsTests

    Private Shared Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Using con As New SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            SoloDatabase.Execute(con, sql, values)
        End Using
    End Sub

    Private Shared Function Query(ByVal sql As String) As System.Data.DataTable
        Using con As New SqlCeConnection(New MPLicense.Config().ConnectionString)
            con.Open()
            Return SoloDatabase.Query(con, sql)
        End Using
    End Function

    ' The main window opened and the navigation link of that caption clicked.
    Private Shared Sub ClickLink(ByVal caption As String)
        Dim main As vellaLix.UI.MainForm = ProgramDomain.OpenMainWindow()
        ProgramDomain.Messages.Clear()
        Dim link As DevExpress.XtraNavBar.NavBarItemLink = main.NavBarControlMain.Groups.Cast(Of DevExpress.XtraNavBar.NavBarGroup)().SelectMany(Function(g) g.ItemLinks.Cast(Of DevExpress.XtraNavBar.NavBarItemLink)()).First(Function(l) l.Caption = caption)
        main.NavBarControlMain.ClickLink(link)
        Application.DoEvents()
    End Sub

    ' A data maintenance list (its MaintenanceItems row) opened from its link.
    Private Shared Function OpenMaintenance(ByVal appComponent As String) As vellaLix.UI.BaseMaintenance
        Execute("INSERT INTO [MaintenanceItems] ([MaintenanceItemID], [MaintenanceItemDescription], [AppComponent], [MaintenanceItemDescriptionLong]) VALUES (?, ?, ?, ?)", 1, appComponent & " List", appComponent, appComponent)
        ClickLink(appComponent & " List")
        Return ProgramDomain.OpenForm(Of vellaLix.UI.BaseMaintenance)()
    End Function

    ' J81: the birthdays of the dates asked for list the client born then.
    <Fact>
    Public Sub Birthdays_ListTheClientsBornInTheDates()
        Assert.Equal(New Object() {1, ""}, ProgramDomain.Run(AddressOf ListBirthdays))
    End Sub

    Private Shared Sub ListBirthdays()
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [DateOfBirth], [Deceased]) VALUES (?, ?, ?, ?, ?)", Guid.NewGuid(), "Ann", "Born", Date.Today.AddYears(-30), False)
        ClickLink("Birthdays")
        Dim view As vellaLix.UI.ClientBirthdaysView = ProgramDomain.OpenForm(Of vellaLix.UI.ClientBirthdaysView)()
        view.dteStart.EditValue = Date.Today.AddDays(-1)
        view.dteEnd.EditValue = Date.Today.AddDays(1)
        view.btnUpdate.PerformClick()
        ProgramDomain.SetResult(view.ClientBindingSource.Count, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' J82: the statistics screen gets its data.
    <Fact>
    Public Sub Statistics_GetData()
        Assert.Equal(New Object() {True, ""}, ProgramDomain.Run(AddressOf GetStatistics))
    End Sub

    Private Shared Sub GetStatistics()
        ClickLink("Statistics")
        Dim view As vellaLix.UI.ClientStats = ProgramDomain.OpenForm(Of vellaLix.UI.ClientStats)()
        view.btnGetData.PerformClick()
        ProgramDomain.SetResult(view IsNot Nothing, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' J83: the analysis screen gets its data.
    <Fact>
    Public Sub Analysis_GetData()
        Assert.Equal(New Object() {True, ""}, ProgramDomain.Run(AddressOf GetAnalysis))
    End Sub

    Private Shared Sub GetAnalysis()
        ClickLink("Analysis")
        Dim view As vellaLix.UI.ClientReports = ProgramDomain.OpenForm(Of vellaLix.UI.ClientReports)()
        view.btnGetData.PerformClick()
        ProgramDomain.SetResult(view IsNot Nothing, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' J84: the full client list gets its data.
    <Fact>
    Public Sub FullClientList_GetData()
        Assert.Equal(New Object() {True, ""}, ProgramDomain.Run(AddressOf GetFullClientList))
    End Sub

    Private Shared Sub GetFullClientList()
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName]) VALUES (?, ?, ?)", Guid.NewGuid(), "Ann", "Listed")
        ClickLink("Full Client List")
        Dim view As vellaLix.UI.ClientExportExtended = ProgramDomain.OpenForm(Of vellaLix.UI.ClientExportExtended)()
        view.btnGetData.PerformClick()
        ProgramDomain.SetResult(view IsNot Nothing, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' J85: the contact details export dialog opens and closes.
    <Fact>
    Public Sub ContactDetailsExport_Opens()
        Assert.Equal(New Object() {True, ""}, ProgramDomain.Run(AddressOf ExportContactDetails))
    End Sub

    Private Shared Sub ExportContactDetails()
        Dim seen As Boolean
        Dim close As EventHandler = Sub()
                                        For Each form As vellaLix.UI.ContactDetailExportForm In Application.OpenForms.OfType(Of vellaLix.UI.ContactDetailExportForm)().ToList()
                                            seen = True
                                            form.btnCancel.PerformClick()
                                            form.Close()
                                        Next
                                    End Sub
        AddHandler Application.Idle, close
        ClickLink("Contact Details Export")
        RemoveHandler Application.Idle, close
        ProgramDomain.SetResult(seen, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' J90: a custom SQL report on the reports bar runs its query.
    <Fact>
    Public Sub CustomReport_RunsItsQuery()
        Assert.Equal(New Object() {True, ""}, ProgramDomain.Run(AddressOf RunCustomReport))
    End Sub

    Private Shared Sub RunCustomReport()
        Execute("INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName]) VALUES (?, ?, ?)", Guid.NewGuid(), "Ann", "Reported")
        Execute("INSERT INTO [ReportDefinition] ([ReportGUID], [ReportName], [ReportDescription], [ReportQueryString]) VALUES (?, ?, ?, ?)", Guid.NewGuid(), "Client Names", "All", "SELECT FirstName FROM Client")
        ClickLink("Client Names")
        ProgramDomain.SetResult(ProgramDomain.OpenForm(Of vellaLix.UI.CustomReportBase)() IsNot Nothing, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' J94: a title added in the titles list is saved by Apply.
    <Fact>
    Public Sub Titles_AnAddedTitleIsSavedByApply()
        Assert.Equal(New Object() {1, ""}, ProgramDomain.Run(AddressOf AddTitle))
    End Sub

    Private Shared Sub AddTitle()
        Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance("TitlesView")
        Dim view As vellaLix.UI.TitlesView = host.PanelControl1.Controls.OfType(Of vellaLix.UI.TitlesView)().First()
        Dim title As vellaLix.Data.Titles = DirectCast(view.TitlesBindingSource.AddNew(), vellaLix.Data.Titles)
        title.Title = "Prof"
        view.TitlesBindingSource.EndEdit()
        host.btnApply.PerformClick()
        ProgramDomain.SetResult(Query("SELECT [Title] FROM [Titles] WHERE [Title] = 'Prof'").Rows.Count, String.Join("|", ProgramDomain.Messages))
    End Sub

    ' J98, J99, J100, J101, J102, J103, J90's ReportsView: each list opens in the host.
    <Theory>
    <InlineData("ReferrersMainView")>
    <InlineData("ThirdPartyBillersView")>
    <InlineData("CustomListView")>
    <InlineData("SnippetsView")>
    <InlineData("TaskTemplatesView")>
    <InlineData("ClientBulkEditView")>
    <InlineData("ReportsView")>
    Public Sub MaintenanceList_Opens(ByVal appComponent As String)
        Assert.Equal(New Object() {1, ""}, ProgramDomain.Run(AddressOf New ListStep With {.Component = appComponent}.OpenList))
    End Sub

    <Serializable>
    Private Class ListStep
        Public Component As String
        Public Sub OpenList()
            Dim host As vellaLix.UI.BaseMaintenance = OpenMaintenance(Component)
            ProgramDomain.SetResult(host.PanelControl1.Controls.Count, String.Join("|", ProgramDomain.Messages))
        End Sub
    End Class

End Class
