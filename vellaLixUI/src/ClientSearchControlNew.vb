' A user control for searching clients by all fields, name, phone, client ID or reference number.
' Results appear in one of two views on the same grid: a plain grid, or a banded grid that wraps
' each result over two rows, chosen by the wrap check box. Typing three or more characters,
' pressing Enter or clicking the editor button calls SearchClient, which creates the presenter on
' first use, gets a DataTable for the selected option and binds it through ClientList. Link cells
' in each row open the client's appointments, invoices, record or phone numbers, reading the GUID
' from whichever view is active. The chosen option and wrap setting are passed to the parent form
' and application settings, and any saved grid layouts in the user's folder are restored on load.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils.Menu
Imports System.IO
Imports DevExpress.XtraEditors.Controls

Public Class ClientSearchControlNew
    Implements MPPresenter.IClientSearchNew

    ''' <summary>
    ''' Stays Nothing until the first SearchClient call, so the handlers that use presenter.Session
    ''' (appointment and phone dialogs, HasAppointments) depend on a search having run first.
    ''' </summary>
    Dim presenter As MPPresenter.ClientSearchPresenterNew
    ''' <summary>
    ''' Filled from ParentForm on first use in Load or SearchClient; the assignment has no explicit
    ''' cast, so the host form must be a ClientSearch for ClientSearchOption to be set.
    ''' </summary>
    Dim pForm As ClientSearch
#Region "Properties"
    Private _clientList As DataTable
    ''' <summary>
    ''' Write-only; the setter keeps the table and binds it to gcResults, so whichever view is
    ''' MainView at that moment shows it.
    ''' </summary>
    Public WriteOnly Property ClientList() As DataTable Implements MPPresenter.IClientSearchNew.clientList
        Set(ByVal value As DataTable)
            _clientList = value
            gcResults.DataSource = _clientList
        End Set
    End Property
    ''' <summary>
    ''' Per-user folder built as UserFiles combined with the numeric user ID, e.g.
    ''' &lt;UserFiles&gt;\42; the layout files are looked up here.
    ''' </summary>
    Public ReadOnly Property UserDir As String
        Get
            Return IO.Path.Combine(My.MyApplication.LANNEVEL.UserFiles, My.MyApplication.UserID.ToString)
        End Get
    End Property


    ''' <summary>
    ''' Name only; Load combines it with UserDir to restore the plain grid layout.
    ''' </summary>
    Public ReadOnly Property GridLayoutFile As String
        Get
            Return "ClientSearchGridLayout.xml"
        End Get
    End Property

    ''' <summary>
    ''' Name only; Load combines it with UserDir to restore the banded grid layout.
    ''' </summary>
    Public ReadOnly Property BandedGridLayoutFile As String
        Get
            Return "ClientSearchBandedGridLayout.xml"
        End Get
    End Property

    Public Property ResultGridView As GridView
        Get
            Return gvResults
        End Get
        Set(ByVal value As GridView)
            gvResults = value
        End Set
    End Property

    Public Property ResultBandedGridView As AdvBandedGridView
        Get
            Return abgvResults
        End Get
        Set(ByVal value As AdvBandedGridView)
            abgvResults = value
        End Set
    End Property

#End Region

#Region "Form Methods"

    ''' <summary>
    ''' The tooltip text is fixed; everything that reads application settings or the parent form
    ''' runs only outside the designer.
    ''' </summary>
    Private Sub ClientSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        teSearch.ToolTip = "Type a series of characters you wish to search." & vbCrLf & vbCrLf
        teSearch.ToolTip &= "vellaLix will automatically start the search process when there are more " & vbCrLf
        teSearch.ToolTip &= "than 3 characters typed. To force the search process, just press the Enter key. " & vbCrLf & vbCrLf
        teSearch.ToolTip &= "<i><b>Note:</b> To show all clients, clear your search text and press Enter.</i>"

        If Not DesignMode Then
            ' Saved preference index goes through GetEnumValue, so any index outside 0–4 falls
            ' back to All; the setter also checks the matching button.
            Me.RadioGroupSelectedIndex = GetEnumValue(My.MyApplication.LANNEVEL.ClientSearchPreference)
            ' The results group stays hidden until SearchClient shows it after the first search.
            lcgResult.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            If pForm Is Nothing Then
                pForm = Me.ParentForm
            End If
            pForm.ClientSearchOption = CInt(Me.RadioGroupSelectedIndex)
            ' If this changes the box, CheckedChanged writes the value back and calls
            ' UpdateResultView, so the main view already matches the saved preference before any
            ' search.
            ceWrapResults.Checked = My.MyApplication.LANNEVEL.AllowClientSearchResultInTwoRows
            ' Each layout is restored only when its file exists; otherwise the designer layout
            ' stays.
            If File.Exists(Path.Combine(UserDir, GridLayoutFile)) Then gvResults.RestoreLayoutFromXml(Path.Combine(UserDir, GridLayoutFile))
            If File.Exists(Path.Combine(UserDir, BandedGridLayoutFile)) Then abgvResults.RestoreLayoutFromXml(Path.Combine(UserDir, BandedGridLayoutFile))
        End If

    End Sub

    ''' <summary>
    ''' Opens the appointment book on the main form, finds the client's appointment on that calendar
    ''' day (time is dropped by .Date), then closes the search form; Finally hides the wait dialog
    ''' even when an error is rethrown.
    ''' </summary>
    Public Sub GoToAppointment(ByVal ClientGUID As Guid, ByVal AppointmentDate As Date, ByVal CreateInvoice As Boolean) Implements MPPresenter.IClientSearchNew.GoToAppointment
        Try
            MainForm.ShowNewWaitDialog("Loading Appointment...")
            ' The main form is found by name in OpenForms, so it must be open under the name
            ' "MainForm".
            DirectCast(My.Application.OpenForms.Item("MainForm"), MainForm).GetAppointmentBook()
            MainForm.ApptBook.FindSelectedAppointment(ClientGUID, AppointmentDate.Date, CreateInvoice, False)
            Me.ParentForm.Close()
        Catch ex As Exception
            Throw ex
        Finally
            MainForm.HideNewWaitDialog()
        End Try
    End Sub

    Public Sub GoToInvoices(ByVal ClientGUID As Guid) Implements MPPresenter.IClientSearchNew.GoToInvoices
        Try
            MainForm.ShowNewWaitDialog("Loading Invoice...")
            DirectCast(My.Application.OpenForms.Item("MainForm"), MainForm).GetInvoiceView()
            ' The Boolean from GetInvoiceView decides the path: True loads the client's record in
            ' the open InvoiceMasterForm and closes the search form, False shows the search form
            ' again after the caller hid it.
            If DirectCast(My.Application.OpenForms.Item("MainForm"), MainForm).GetInvoiceView Then
                DirectCast(My.Application.OpenForms.Item("InvoiceMasterForm"), InvoiceMasterForm).LoadGLRecord(ClientGUID)
                Me.ParentForm.Close()
            Else
                Me.ParentForm.Show()
            End If
        Catch ex As Exception
            Throw ex
        Finally
            MainForm.HideNewWaitDialog()
        End Try
    End Sub

    Private Sub OptionSearchByChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ceAll.Click, cePhone.Click, ceName.Click, ceClientID.Click, ceReferralNo.Click, ceATAPSno.Click
        Dim ce As DevExpress.XtraEditors.CheckEdit = sender
        Me.RadioGroupSelectedIndex = CType(ce.Properties.RadioGroupIndex, MPPresenter.ClientSearchPresenterNew.SearchByOption)
        ' Focus returns to the search box so the user can keep typing after picking an option.
        teSearch.Focus()
    End Sub

    Private Sub SearchClient() Implements MPPresenter.IClientSearchNew.SearchClient
        ' Single quotes are doubled, e.g. O'Neil becomes O''Neil, and this same text goes to the
        ' presenter and to the find filter.
        Dim theSearchStr As String = teSearch.Text.Replace("'", "''")

        Try
            MainForm.ShowNewWaitDialog("Searching...")
            ' Runs first so the correct view is MainView before the new table is bound, and so
            ' both old find filters are cleared.
            UpdateResultView()
            If presenter Is Nothing Then presenter = New MPPresenter.ClientSearchPresenterNew(Me, RadioGroupSelectedIndex, "")
            ' Name, Phone and ClientID share GetClientsByNameOrPhone with codes 1, 2 and 3; any
            ' value with no Case here, such as -1 when no button is checked, leaves the bound
            ' table unchanged.
            Select Case RadioGroupSelectedIndex
                Case MPPresenter.ClientSearchPresenterNew.SearchByOption.All
                    ClientList = presenter.GetClientsByAll(theSearchStr, My.MyApplication.LANNEVEL)
                Case MPPresenter.ClientSearchPresenterNew.SearchByOption.Name
                    ClientList = presenter.GetClientsByNameOrPhone(1, theSearchStr, My.MyApplication.LANNEVEL)
                Case MPPresenter.ClientSearchPresenterNew.SearchByOption.Phone
                    ClientList = presenter.GetClientsByNameOrPhone(2, theSearchStr, My.MyApplication.LANNEVEL)
                Case MPPresenter.ClientSearchPresenterNew.SearchByOption.ClientID
                    ClientList = presenter.GetClientsByNameOrPhone(3, theSearchStr, My.MyApplication.LANNEVEL)
                Case MPPresenter.ClientSearchPresenterNew.SearchByOption.ReferenceNo
                    ClientList = presenter.GetClientsByReferral(MPPresenter.ClientSearchPresenterNew.SearchByOption.ReferenceNo, theSearchStr, My.MyApplication.LANNEVEL)
            End Select

            lcgResult.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            ' Count comes from the active view after binding, e.g. 12 rows gives "Search Result
            ' (12)"; the caption image is shown only when there is at least one row.
            lcgResult.Text = String.Format("Search Result ({0})", gcResults.MainView.RowCount)
            If gcResults.MainView.RowCount < 1 Then
                lcgResult.CaptionImageVisible = False
            Else
                lcgResult.CaptionImageVisible = True
            End If
            If pForm Is Nothing Then
                pForm = Me.ParentForm
            End If
            pForm.ClientSearchOption = CInt(Me.RadioGroupSelectedIndex)
            ' In wrapped mode the three link band columns take their widths from visible columns
            ' 0, 2 and 3, so the banded view needs at least four visible columns; Exit Sub skips
            ' the plain grid filter while Finally still hides the wait dialog.
            If ceWrapResults.Checked Then
                abgvResults.OptionsView.ColumnAutoWidth = True
                bcolAppointments.Width = abgvResults.VisibleColumns(0).VisibleWidth
                bcolClientRecord.Width = abgvResults.VisibleColumns(2).VisibleWidth
                bcolInvoices.Width = abgvResults.VisibleColumns(3).VisibleWidth
                abgvResults.ApplyFindFilter(theSearchStr)
                Exit Sub
            End If
            ' Applies the search text as a find filter within the rows the presenter returned.
            gvResults.ApplyFindFilter(theSearchStr)

        Catch ex As Exception
            Throw ex
        Finally
            MainForm.HideNewWaitDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The three link columns of the active view are hidden for the preview so the links are left
    ''' out of the printout, then shown again once the preview call returns.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            MainForm.ShowNewWaitDialog("Generating Print Preview...")
            If Not ceWrapResults.Checked Then
                colAppointments.Visible = False
                colInvoices.Visible = False
                colClientRecord.Visible = False
            Else
                bcolAppointments.Visible = False
                bcolInvoices.Visible = False
                bcolClientRecord.Visible = False
            End If

            gcResults.MainView.ShowPrintPreview()
            If Not ceWrapResults.Checked Then
                colAppointments.Visible = True
                colInvoices.Visible = True
                colClientRecord.Visible = True
            Else
                bcolAppointments.Visible = True
                bcolInvoices.Visible = True
                bcolClientRecord.Visible = True
            End If
        Catch ex As Exception
            Throw ex
        Finally
            MainForm.HideNewWaitDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Builds a new five-element array on each call; positions 0–4 (All, Name, Phone, ClientID,
    ''' ReferenceNo) are the indices GetEnumValue maps.
    ''' </summary>
    Public ReadOnly Property RadioButtons() As DevExpress.XtraEditors.CheckEdit()
        Get
            Dim buttonList(4) As DevExpress.XtraEditors.CheckEdit
            buttonList(0) = ceAll
            buttonList(1) = ceName
            buttonList(2) = cePhone
            buttonList(3) = ceClientID
            buttonList(4) = ceReferralNo
            Return buttonList
        End Get
    End Property
    ''' <summary>
    ''' Maps a button position or saved preference index to an option; any index outside 0–4 gives
    ''' All.
    ''' </summary>
    Private Function GetEnumValue(ByVal theIndex As Integer) As MPPresenter.ClientSearchPresenterNew.SearchByOption
        Select Case theIndex
            Case 0
                Return MPPresenter.ClientSearchPresenterNew.SearchByOption.All
            Case 1
                Return MPPresenter.ClientSearchPresenterNew.SearchByOption.Name
            Case 2
                Return MPPresenter.ClientSearchPresenterNew.SearchByOption.Phone
            Case 3
                Return MPPresenter.ClientSearchPresenterNew.SearchByOption.ClientID
            Case 4
                Return MPPresenter.ClientSearchPresenterNew.SearchByOption.ReferenceNo
            Case Else
                Return MPPresenter.ClientSearchPresenterNew.SearchByOption.All
        End Select
    End Function

    ''' <summary>
    ''' Getter returns the option of the first checked button in RadioButtons order, or -1 when none
    ''' is checked.
    ''' </summary>
    Public Property RadioGroupSelectedIndex() As MPPresenter.ClientSearchPresenterNew.SearchByOption
        Get
            For i As Integer = 0 To RadioButtons.Length - 1
                If RadioButtons(i).Checked Then
                    Return GetEnumValue(i)
                End If
            Next
            Return -1
        End Get
        Set(ByVal value As MPPresenter.ClientSearchPresenterNew.SearchByOption)
            Dim curIndex As Integer = Me.RadioGroupSelectedIndex
            Dim i As Integer
            Dim newIndex As Integer = value
            ' Setting the option already selected does nothing, so no search is repeated.
            If curIndex = value Then Exit Property
            For i = 0 To RadioButtons.Length - 1 ' make sure all is unchecked
                RadioButtons(i).CheckState = CheckState.Unchecked
            Next
            ' The option's numeric value is used directly as the array index, so it must lie in
            ' 0–4.
            RadioButtons(newIndex).CheckState = CheckState.Checked
            ' Banded columns copy the visibility of their plain grid counterparts so both views
            ' show the same optional columns.
            bcolPhoneNumbers.Visible = colPhoneNumbers.Visible
            bcolFriendlyClientID.Visible = colFriendlyClientID.Visible
            bcolReferralNo.Visible = colReferralNo.Visible
            bcolReferralATAPSNo.Visible = colReferralATAPSNo.Visible
            ' A new option re-runs the search only when there is text to search for.
            If Not String.IsNullOrEmpty(teSearch.Text) Then
                SearchClient()
            End If
        End Set
    End Property

    Private Sub teSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles teSearch.KeyUp
        Dim te As DevExpress.XtraEditors.TextEdit = sender
        ' Fires on every key release once the text has three characters, e.g. "Smi", including
        ' non-character keys; Enter searches at any length, even empty.
        If te.Text.Length >= 3 Or e.KeyCode = Keys.Enter Then
            SearchClient()
        End If
    End Sub

#End Region

#Region "GridView"

#Region "gvResults (GridView)"
    ''' <summary>
    ''' Shows 1-based row numbers in the indicator: handle 0 shows "1"; Handled stays False so the
    ''' default painting still draws the cell with this text.
    ''' </summary>
    Private Sub gvResults_CustomDrawRowIndicator(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles gvResults.CustomDrawRowIndicator
        If e.Info.IsRowIndicator Then
            e.Info.DisplayText = (e.RowHandle + 1).ToString
            e.Handled = False
        End If
    End Sub

#Region "Hyperlink Click"
    ''' <summary>
    ''' Reads the GUID and "Last, First" name from the focused row of the active view, hides the
    ''' search form while the appointments dialog is modal, and on OK goes to the chosen appointment
    ''' date without creating an invoice.
    ''' </summary>
    Private Sub repoAppointmentsHLE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles repoAppointmentsHLE.Click
        Dim frmClientAppointments As ClientAppointmentsView
        Dim cID As String = ""
        Dim cName As String = ""
        If Not ceWrapResults.Checked Then
            cID = gvResults.GetRowCellValue(gvResults.FocusedRowHandle, colClientGUID).ToString
            cName = gvResults.GetRowCellValue(gvResults.FocusedRowHandle, colLastName).ToString & ", " & gvResults.GetRowCellValue(gvResults.FocusedRowHandle, colFirstName).ToString
        Else
            cID = abgvResults.GetRowCellValue(abgvResults.FocusedRowHandle, bcolClientGUID).ToString
            cName = abgvResults.GetRowCellValue(abgvResults.FocusedRowHandle, bcolLastName).ToString & ", " & _
                abgvResults.GetRowCellValue(abgvResults.FocusedRowHandle, bcolFirstName).ToString
        End If
        frmClientAppointments = New ClientAppointmentsView(presenter.Session, cID.ToString, cName)
        Me.ParentForm.Hide()
        frmClientAppointments.ShowDialog()
        If frmClientAppointments.DialogResult = Windows.Forms.DialogResult.OK Then
            Me.ParentForm.Close()
            GoToAppointment(New Guid(cID), frmClientAppointments.AppointmentDate, False)
        Else
            Me.ParentForm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Takes the client GUID from the focused row of the active view and hides the search form
    ''' before GoToInvoices decides whether to close it or show it again.
    ''' </summary>
    Private Sub repoInvoicesHLE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles repoInvoicesHLE.Click
        Dim cID As String = ""
        If Not ceWrapResults.Checked Then
            cID = gvResults.GetRowCellValue(gvResults.FocusedRowHandle, colClientGUID).ToString
        Else
            cID = abgvResults.GetRowCellValue(abgvResults.FocusedRowHandle, bcolClientGUID).ToString
        End If
        Me.ParentForm.Hide()
        GoToInvoices(New Guid(cID))
    End Sub

    ''' <summary>
    ''' Shared so other forms can open a client record; closes the form passed in only after the
    ''' main form has shown the client view.
    ''' </summary>
    Public Shared Sub GoToClient(ByVal ClientGUID As Guid, ByVal ActiveForm As Form)
        Try
            MainForm.ShowNewWaitDialog("Loading Client...")
            DirectCast(My.Application.OpenForms.Item("MainForm"), MainForm).GetClientView(ClientGUID, False)
            ActiveForm.Close()
        Catch ex As Exception
            Throw ex
        Finally
            MainForm.HideNewWaitDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Hides the search form, then GoToClient closes it once the client view is open.
    ''' </summary>
    Private Sub repoClientRecordHLE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles repoClientRecordHLE.Click
        Dim cID As String = ""
        If Not ceWrapResults.Checked Then
            cID = gvResults.GetRowCellValue(gvResults.FocusedRowHandle, colClientGUID).ToString
        Else
            cID = abgvResults.GetRowCellValue(abgvResults.FocusedRowHandle, bcolClientGUID).ToString
        End If
        Me.ParentForm.Hide()
        GoToClient(New Guid(cID), Me.ParentForm)
    End Sub

    ''' <summary>
    ''' Makes one session query per call for any appointment whose client GUID matches; the
    ''' CustomRowCellEdit handlers call it for each Appointments cell.
    ''' </summary>
    Private Function HasAppointments(ByVal clientGUID As Guid) As Boolean
        Dim appointment As Data.Appointments = presenter.Session.FindObject(Of Data.Appointments)(DevExpress.Data.Filtering.CriteriaOperator.Parse("Client.ClientGUID = ?", clientGUID.ToString))
        If Not appointment Is Nothing Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' The Appointments cell value is parsed as the client GUID; clients with no appointment get
    ''' repoUnavailableBE instead of the link.
    ''' </summary>
    Private Sub gvResults_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs) Handles gvResults.CustomRowCellEdit
        If e.Column.Name = "colAppointments" Then
            If Not HasAppointments(New Guid(e.CellValue.ToString)) Then
                e.RepositoryItem = repoUnavailableBE
            End If
        End If
    End Sub

    ''' <summary>
    ''' The editor button searches at any text length, like pressing Enter.
    ''' </summary>
    Private Sub teSearch_Properties_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles teSearch.Properties.ButtonClick
        SearchClient()
    End Sub


#End Region


#End Region


    Public Sub FocusToSearchBox()
        teSearch.Focus()
    End Sub
#End Region


    ''' <summary>
    ''' Sets MainView from the wrap box, shows scroll info only for the plain grid, uses short link
    ''' captions there and longer ones in the banded view, and clears both find filters.
    ''' </summary>
    Private Sub UpdateResultView()
        If Not ceWrapResults.Checked Then
            gcResults.MainView = gvResults
            lciScrollInfo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            repoAppointmentsHLE.Caption = "View"
            repoClientRecordHLE.Caption = "View/Edit"
            repoInvoicesHLE.Caption = "View"
            repoPhoneHLE.Caption = "View"

        Else
            gcResults.MainView = abgvResults
            lciScrollInfo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            repoAppointmentsHLE.Caption = "View Appointments"
            repoClientRecordHLE.Caption = "View/Edit Record"
            repoInvoicesHLE.Caption = "View Invoices"
            repoPhoneHLE.Caption = "View Phone #"
        End If
        gvResults.ApplyFindFilter("")
        abgvResults.ApplyFindFilter("")
    End Sub

    ''' <summary>
    ''' Saves the choice to the application settings and switches views; the same DataTable stays
    ''' bound to gcResults, so the rows do not change.
    ''' </summary>
    Private Sub ceWrapResults_CheckedChanged(sender As Object, e As System.EventArgs) Handles ceWrapResults.CheckedChanged
        My.MyApplication.LANNEVEL.AllowClientSearchResultInTwoRows = ceWrapResults.Checked
        UpdateResultView()
    End Sub

    ''' <summary>
    ''' Same rule as the plain grid: the cell value is the client GUID, and clients with no
    ''' appointment get repoUnavailableBE.
    ''' </summary>
    Private Sub abgvResults_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs) Handles abgvResults.CustomRowCellEdit
        If e.Column.Name = "bcolAppointments" Then
            If Not HasAppointments(New Guid(e.CellValue.ToString)) Then
                e.RepositoryItem = repoUnavailableBE
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same 1-based row numbering as the plain grid indicator.
    ''' </summary>
    Private Sub abgvResults_CustomDrawRowIndicator(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles abgvResults.CustomDrawRowIndicator
        If e.Info.IsRowIndicator Then
            e.Info.DisplayText = (e.RowHandle + 1).ToString
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the phone numbers dialog modally for the focused client; the search form stays
    ''' visible.
    ''' </summary>
    Private Sub repoPhoneBE_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repoPhoneBE.ButtonClick
        Dim cpnv As ClientPhoneNumbersView
        Dim cID As String = ""
        Dim cName As String = ""
        If Not ceWrapResults.Checked Then
            cID = gvResults.GetRowCellValue(gvResults.FocusedRowHandle, colClientGUID).ToString
            cName = gvResults.GetRowCellValue(gvResults.FocusedRowHandle, colLastName).ToString & ", " & gvResults.GetRowCellValue(gvResults.FocusedRowHandle, colFirstName).ToString
        Else
            cID = abgvResults.GetRowCellValue(abgvResults.FocusedRowHandle, bcolClientGUID).ToString
            cName = abgvResults.GetRowCellValue(abgvResults.FocusedRowHandle, bcolLastName).ToString & ", " & _
                abgvResults.GetRowCellValue(abgvResults.FocusedRowHandle, bcolFirstName).ToString
        End If
        cpnv = New ClientPhoneNumbersView(presenter.Session, cID.ToString, cName)
        cpnv.ShowDialog()
    End Sub
End Class
