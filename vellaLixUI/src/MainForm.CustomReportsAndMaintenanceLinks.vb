' Builds the navigation-bar links for custom reports and for data-maintenance screens, and runs a
' custom report when its link is clicked. LoadCustomReports reads every ReportDefinition through
' XPO and adds one link per report, tagging it with the report ID. The click handler reads that ID
' back from the tag, loads the query, and rejects queries that fail its keyword checks. It then
' fills in date, division and practitioner tokens, runs the query, and shows the rows in an MDI
' child window. LoadDataMaintenanceLinks builds one link per maintenance item from the presenter,
' stores the item in the link's tag, and hands it to GetMaintenanceView on click.
Option Strict On

Imports System.Data.SqlClient
Imports System.Linq
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo
Imports vellaLix.Data
Imports vellaLix.MPPresenter
Imports vellaLix.UI.My.Resources
Imports MPLicense

Partial Public Class MainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements IMain, MPSync.ISyncView, MPGCal.IGCal

#Region " Navigation Bar Handling "

    ''' <summary>
    ''' Can be called more than once: a report whose name already matches a link caption in the
    ''' reports group is skipped, so existing links are not duplicated.
    ''' </summary>
    Friend Sub LoadCustomReports()

        '' Get custom report list
        Using unitOfWork As New UnitOfWork(XpoDefault.DataLayer)
            ' The unit of work and collection are disposed when the loop ends, so only plain
            ' strings and the ID are carried into the navigation items.
            Using ReportCollection As New XPCollection(Of ReportDefinition)(unitOfWork)

                For Each report In ReportCollection
                    Dim IsAlreadyOnTheReportsBar As Boolean
                    For Each ctl As DevExpress.XtraNavBar.NavBarItemLink In navgrpReports.ItemLinks
                        IsAlreadyOnTheReportsBar = False
                        ' Matching is by exact, case-sensitive caption, so two reports with the
                        ' same name produce a single link.
                        If report.ReportName.Equals(ctl.Caption) Then
                            IsAlreadyOnTheReportsBar = True
                            Exit For
                        End If
                    Next


                    If IsAlreadyOnTheReportsBar = False Then
                        Dim NewNavBarItem As New DevExpress.XtraNavBar.NavBarItem
                        With NewNavBarItem
                            .Caption = report.ReportName
                            ' Spaces are stripped for the control name only; the visible caption
                            ' keeps the report name as stored.
                            .Name = report.ReportName.Replace(" ", "")
                            ' The "REPORT-" prefix is seven characters; the click handler strips
                            ' it by position to recover the ID, so the prefix length and this
                            ' format must stay in step.
                            .Tag = "REPORT-" & report.ID.ToString
                            .Hint = report.ReportDescription
                            .SmallImage = Folder_Next_16
                            .LargeImage = Folder_Next_24
                        End With

                        navgrpReports.ItemLinks.Add(NewNavBarItem)
                        ' Every custom report link shares one handler, which tells reports apart
                        ' only by the Tag set above.
                        AddHandler NewNavBarItem.LinkClicked, AddressOf navbaritmCustomReport_LinkClicked
                    End If
                    
                Next
            End Using
        End Using

      '' Add MYOB Link
      If navbaritmMYOBExports Is Nothing OrElse Not navgrpReports.ItemLinks.Cast(Of DevExpress.XtraNavBar.NavBarItemLink)().Any(Function(l) l.Item Is navbaritmMYOBExports) Then
      ' This link is created only when the field is empty or its item is no longer in the reports
      ' group, so repeated loads keep a single exports link.
      navbaritmMYOBExports = New DevExpress.XtraNavBar.NavBarItem
      With navbaritmMYOBExports
         .Caption = "MYOB Exports"
         .Name = "navbaritmMYOBExports"
         .SmallImage = MYOB16
      End With
      navgrpReports.ItemLinks.Add(navbaritmMYOBExports)
      End If

        ' refresh and sort alphabetically
        navgrpReports.NavBar.Refresh()
        ' Sorting happens after all links are added, so report links and the exports link are
        ' interleaved alphabetically, and index 0 then selects the first caption in that order.
        navgrpReports.ItemLinks.SortByCaption()
        navgrpReports.SelectedLinkIndex = 0

    End Sub

    Private Sub navbaritmCustomReport_LinkClicked(sender As Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs)
        ' Check user permissions
        If Not PermittedToRun(1022, False) Then
            Exit Sub
        End If


        Dim NavigationBarClicked As DevExpress.XtraNavBar.NavBarItem = CType(sender, DevExpress.XtraNavBar.NavBarItem)

        ' Mid is 1-based, so starting at character 8 skips the seven-character "REPORT-" prefix;
        ' for a tag "REPORT-" followed by the ID, the result is the ID text alone, which the Guid
        ' constructor then parses.
        Dim ReportGuid As String = Mid(CStr(NavigationBarClicked.Tag), 8)
        Dim ReportQueryString As String
        ReportQueryString = GetCustomReportQueryString(New System.Guid(ReportGuid))
        ' A missing definition returns Nothing from the lookup, and the method stops before any
        ' string test touches the query.
        If ReportQueryString Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Cannot execute Report.  " _
                        & "The Report definition could not be found.", "Invalid Query", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The check is made on the raw lower-cased text with no trimming, so a query starting with
        ' a space, line break or comment fails even if its first keyword is SELECT. DECLARE is
        ' also accepted here, although the message mentions only SELECT.
        If Not (ReportQueryString.ToLower.StartsWith("select") Or ReportQueryString.ToLower.StartsWith("declare")) Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Cannot execute Report.  " _
                        & "All Report Queries must begin with 'SELECT'", "Invalid Query", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' These are plain substring tests on the whole query, not keyword matches, so any
        ' identifier or literal containing these letters also rejects the report; for example, a
        ' column named "last_updated" contains "update". Any semicolon anywhere rejects it too.
        If ReportQueryString.ToLower.Contains("delete") OrElse ReportQueryString.ToLower.Contains("update") _
                    OrElse ReportQueryString.Contains(";") OrElse ReportQueryString.ToLower.Contains("alter") _
                    OrElse ReportQueryString.ToLower.Contains("drop") OrElse ReportQueryString.ToLower.Contains("insert") _
                    OrElse ReportQueryString.ToLower.Contains("exec") OrElse ReportQueryString.ToLower.Contains("truncate") Then

            DevExpress.XtraEditors.XtraMessageBox.Show("Cannot execute Report.  " _
                    & "Report Queries cannot contain DELETE, UPDATE, DROP, ALTER, INSERT, EXEC or TRUNCATE commands, or any semicolons.", "Invalid Query", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Check for REPLACE TOKENS
        ' - Start Date
        If ReportQueryString.ToLower.Contains("{startdate}") Then
            ' The prompt asks for day-month-year, but IsDate and CDate parse with the current
            ' culture, so how the entered text is read depends on the machine's regional settings.
            Dim StartDate As String
            StartDate = InputBox("Start date (dd-MM-yyyy)", NavigationBarClicked.Caption)
            If StartDate = String.Empty OrElse Not IsDate(StartDate) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No valid Start Date entered", _
                                                           "Invalid Query", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' In .NET regular expressions a brace not followed by digits is a literal, so the
            ' pattern matches the token text itself; IgnoreCase replaces every occurrence, in any
            ' letter case, with the ISO yyyy-MM-dd form.
            ReportQueryString = Regex.Replace(ReportQueryString, "{startdate}", Format(CDate(StartDate), "yyyy-MM-dd"), RegexOptions.IgnoreCase)

        End If

        ' - End Date
        If ReportQueryString.ToLower.Contains("{enddate}") Then
            Dim EndDate As String
            ' End date handling mirrors the start date: an empty or unparsable entry cancels the
            ' whole report, and a cancelled InputBox returns an empty string, which lands in the
            ' same branch.
            EndDate = InputBox("End date (dd-MM-yyyy)", NavigationBarClicked.Caption)
            If EndDate = String.Empty OrElse Not IsDate(EndDate) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No valid End Date entered", _
                                                           "Invalid Query", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ReportQueryString = Regex.Replace(ReportQueryString, "{enddate}", Format(CDate(EndDate), "yyyy-MM-dd"), RegexOptions.IgnoreCase)
        End If

        ' - Division of General Practice
        If ReportQueryString.ToLower.Contains("{divgp}") Then
            ' The database option value is substituted as-is into the query text, with no quoting
            ' added here, so the report query must supply any quotes it needs around the token.
            Dim DivisonOfGeneralPractice As String = Config.getDBOptionValue("DivisionOfGeneralPractice")
            ReportQueryString = Regex.Replace(ReportQueryString, "{divgp}", DivisonOfGeneralPractice, RegexOptions.IgnoreCase)
        End If

        ' - Practitioner IDs
        If ReportQueryString.ToLower.Contains("{userids}") Then
            Using uidList As New CustomReportPractitionerList
                ' The practitioner dialog is modal and disposed by the Using block whichever
                ' branch exits.
                Dim dr As DialogResult = uidList.ShowDialog

                If dr = Windows.Forms.DialogResult.OK Then
                    Dim Practitioners As PractitionersSelected = Nothing
                    ' The replacement text is read from PractitionersSelected.Practitioners
                    ' through the type name, not from the dialog instance; an empty value cancels
                    ' the report, even when the dialog returned OK.
                    If PractitionersSelected.Practitioners.Length > 0 Then
                        ReportQueryString = Regex.Replace(ReportQueryString, "{userids}", PractitionersSelected.Practitioners, RegexOptions.IgnoreCase)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("No Practitioners Selected", _
                                    "Report Canceled", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("User Canceled process", _
                                                               "Report Canceled", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End Using
        End If

        ' Starting as Nothing lets the later check treat a builder that returns no table the same
        ' as an empty result.
        Dim DataTable As DataTable = Nothing
        Try
            Dim DTBuilder As New DataTableBuilder
            DataTable = DTBuilder.GetDataTable(ReportQueryString)

        Catch ex As Exception
            ' The message shows the exception text followed by a new line and the stack trace, so
            ' database errors appear to the user in full.
            DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Error getting data - database returned the following information:{0}{1}{2}", _
                                                                     ex.Message, Environment.NewLine, ex.StackTrace), _
                                                       "Error retrieving data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End Try

        ' A report that runs but yields zero rows opens no window; only a non-empty table reaches
        ' the report form.
        If IsNothing(DataTable) OrElse DataTable.Rows.Count = 0 Then
            ' No Data Returned
            DevExpress.XtraEditors.XtraMessageBox.Show("No data returned for the selected Report", _
                                                         "Custom Report - no data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        ' The caption of the clicked link becomes the report window's title, and the window is
        ' made an MDI child of this form before it is shown.
        Dim NewCustomReport As New CustomReportBase(NavigationBarClicked.Caption, DataTable)
        NewCustomReport.MdiParent = Me
        NewCustomReport.Show()

    End Sub

    Private Function GetCustomReportQueryString(ByVal ReportGUID As Guid) As String
        Using unitOfWork As New UnitOfWork(XpoDefault.DataLayer)
            Using ReportCollection As New XPCollection(Of ReportDefinition)(unitOfWork)
                ' Lookup fetches the definition by its key within this unit of work; the query
                ' string is read before the Using blocks dispose the session.
                Dim report As ReportDefinition = ReportCollection.Lookup(ReportGUID)
                If report Is Nothing Then
                    Return Nothing
                End If
                Return report.ReportQueryString
            End Using
        End Using
    End Function

    Protected Sub LoadDataMaintenanceLinks()

        ' The presenter supplies the maintenance items, and this method adds a link for every item
        ' it returns, apart from one case below; nothing here checks for existing links, so each
        ' call appends a fresh set.
        Dim MaintenanceItems As XPCollection(Of MaintenanceItems) = presenter.FillMaintenanceItems()

        For Each mnt In MaintenanceItems

            Dim NavBarItem As New DevExpress.XtraNavBar.NavBarItem

            With NavBarItem
                .Caption = mnt.MaintenanceItemDescription
                .Name = mnt.MaintenanceItemDescription.Replace(" ", "")
                ' The whole maintenance item object is stored in Tag, and the click handler passes
                ' it unchanged to GetMaintenanceView, so the tag must stay the item itself rather
                ' than a string.
                .Tag = mnt
                .Hint = mnt.MaintenanceItemDescriptionLong
                ' Icons are chosen by the item's AppComponent text, compared exactly; any value
                ' not listed, including a case variant, falls through to the folder icons.
                Select Case mnt.AppComponent
                    Case "AccountView"
                        .SmallImage = Backup16
                        .LargeImage = Backup32
                    Case "ItemsView"
                        .SmallImage = Accounting_16
                        .LargeImage = Accounting_24
                    Case "TitlesView"
                        .SmallImage = Sphere_16
                        .LargeImage = Sphere_24
                    Case "ReferrersMainView"
                        .SmallImage = Execute_16
                        .LargeImage = Execute_24
                    Case "ReferralSourceView"
                        .SmallImage = Execute_info_16
                        .LargeImage = Execute_info_24
                    Case "HealthFundView"
                        .SmallImage = Nurse_16
                        .LargeImage = Nurse_24
                    Case "ReferralReasonView"
                        .SmallImage = Execute_info_16
                        .LargeImage = Execute_info_24
                    Case "SupplementsView"
                        .SmallImage = Fix_16
                        .LargeImage = Fix_24
                    Case "MedicalConditionsView"
                        .SmallImage = Band_Aid_16
                        .LargeImage = Band_Aid_24
                    Case "MeetingTypeView"
                        .SmallImage = Conciliation_Info_16
                        .LargeImage = Conciliation_Info_24
                    Case "PhoneTypesView"
                        .SmallImage = Commutator_Info_16
                        .LargeImage = Commutator_Info_24
                    Case "PaymentTypesView"
                        .SmallImage = Payment_Info_16
                        .LargeImage = Payment_Info_24
                    Case "OccupationsView"
                        .SmallImage = Labor_16
                        .LargeImage = Labor_24
                    Case "PostcodesView"
                        .SmallImage = Mail_Next_16
                        .LargeImage = Mail_Next_24
                    Case "MedicationsView"
                        .SmallImage = Quarantine_16
                        .LargeImage = Quarantine_24
                    Case "CancellationReasonView"
                        .SmallImage = Cancel_16
                        .LargeImage = Cancel_24
                    Case "ThirdPartyBillersView"
                        .SmallImage = Group_Info_16
                        .LargeImage = Group_Info_24
                    Case "EthnicityView"
                        .SmallImage = World_16
                        .LargeImage = World_24
                    Case "BenefitTypesView"
                        .SmallImage = Provider_16
                        .LargeImage = Provider_24
                    Case "ResourcesView"
                        .SmallImage = Cabinet_16
                        .LargeImage = Cabinet_24

                    Case "ResourceTypesView"
                        .SmallImage = Cabinet_Config_16
                        .LargeImage = Cabinet_Config_24

                    Case "MaritalStatusView"
                        .SmallImage = Conciliation_16
                        .LargeImage = Conciliation_24

                    Case "CategoryExpensesView"
                        .SmallImage = Document_Config_16
                        .LargeImage = Document_Config_24

                    Case "CustomListView"
                        .SmallImage = Provider_16
                        .LargeImage = Provider_24

                    Case "CustomListItemView"
                        .SmallImage = Provider_16
                        .LargeImage = Provider_24

                    Case "AlertTypeView"
                        .SmallImage = Provider_16
                        .LargeImage = Provider_24

                    Case "AlertGroupView"
                        .SmallImage = Lamp_Config_16
                        .LargeImage = Lamp_Config_24

                    Case "CustomListFieldView"
                        .SmallImage = Provider_16
                        .LargeImage = Provider_24

                    Case "GSTCodeView"
                        .SmallImage = Calculator_Config_16
                        .LargeImage = Calculator_Config_24

                    Case "StateRegionView"
                        .SmallImage = Region_16
                        .LargeImage = Region_24

                    Case "SnippetsView"
                        .SmallImage = Document_Write_16
                        .LargeImage = Document_Write_24

                    Case "ReportsView"
                        .SmallImage = Spread_Sheet_16
                        .LargeImage = Spread_Sheet_24

                    Case "ClientBulkEditView"
                        .SmallImage = BulkEdit_16
                        .LargeImage = BulkEdit_24

                    Case Else
                        .SmallImage = Folder_Next_16
                        .LargeImage = Folder_Next_24
                End Select
            End With

            '' Dont display Alert Types on solo Version
            If NavBarItem.Caption.Equals("Alert Types") And My.Application.VersionType = "Solo" Then
            Else
                ' A link whose caption is "Alert Types" is neither added nor wired when the
                ' application version type is "Solo"; every other item is added and given the
                ' shared click handler.
                navgrpDataMaintenance.ItemLinks.Add(NavBarItem)
                AddHandler NavBarItem.LinkClicked, AddressOf navgrpDataMaintenance_LinkClicked
            End If

        Next

        navgrpDataMaintenance.NavBar.Refresh()
        ' Sorting runs after all items are added, so the display order follows caption text rather
        ' than the order the presenter returned.
        navgrpDataMaintenance.ItemLinks.SortByCaption()

    End Sub

    Private Sub navgrpDataMaintenance_LinkClicked(ByVal sender As Object, _
                                                  ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs)

        ' The sender is the navigation item that raised the event, because each item was wired
        ' individually in LoadDataMaintenanceLinks.
        Dim NavBarItem As DevExpress.XtraNavBar.NavBarItem = CType(sender, DevExpress.XtraNavBar.NavBarItem)

        GetMaintenanceView(NavBarItem.Tag)

    End Sub

#End Region


    Public Sub UpdateSchedular(ByVal Timespan As ApplicationEnums.CalendarTimespan, _
                               ByVal IsToday As Boolean)

        ' The chosen timespan is stored as the default before the calendar view changes, so later
        ' views that read the default get the same span.
        My.MyApplication.LANNEVEL.CalendarTimespanDefault = CInt(Timespan)
        ' The call goes through the form's default instance, MainForm, rather than Me, so it acts
        ' on whichever form that instance refers to.
        MainForm.ApptBook.ChangeCalendarView(CInt(Timespan), IsToday)

    End Sub


    Private Sub barbtnItmResetTransactions_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnItmResetTransactions.ItemClick

    End Sub


    ''' <summary>
    ''' Shutdown the system - backing up the network / local db if requested
    ''' </summary>
    Private Sub CloseApplication(Backup As Boolean, BackupDocs As Boolean)

        ' Check if we should run a backup
        If Backup = True Then
            ' A backup runs only when Backup is True; BackupDocs is passed through unchanged, and
            ' the first and third arguments are fixed at True and False.
            BackupLocalOrNetworkDb(True, BackupDocs, False)
        End If

    End Sub

End Class
