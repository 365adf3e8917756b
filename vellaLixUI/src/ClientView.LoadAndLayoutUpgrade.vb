' Runs the client view's load and brings saved layouts up to date. The practitioner picker is set
' from the network flag, and practice-specific controls are built from the practice type. The
' saved layout is then loaded and the grid layouts restored, with most of this skipped in design
' mode. AddNewControlsToClientLayout walks _layoutversion forward one release at a time, placing
' items added in each release into older layouts. The remaining members wire calculation and
' case-closed handlers, refresh lookups, and clear the previous-appointment details.
Option Explicit On
Option Strict On

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraLayout
Imports DevExpress.XtraReports.UI
Imports vellaLix.MPBF
Imports vellaLix.MPBF.ClientDataSet
Imports vellaLix.MPBF.ConsultMedicalConditionDataSet
Imports vellaLix.MPBF.ConsultMedicationDataSet
Imports vellaLix.MPPresenter
Imports vellaLix.UI.MainForm
Imports vellaLix.UI.ClientReport
Imports vellaLix.UI.My.Resources
Imports hl7phyid = vellaLix.HL7.Utilities.Physicians
Imports vellaLix.Printing
Imports vellaLix.MPBF.ClientDataSet.VirtualAffinityGroupsDataTable
Imports vellaLix.BodyChart
Imports vellaLix.MPBF.BodyChartsSQLCE
Imports vellaLix.MPBF.MaintenanceaddressesSQL
Imports vellaLix.MPBF.MedicalConditionSQL
Imports vellaLix.MPBF.MedicationsSQL
Imports vellaLix.MPBF.PhysiciansSQL
Imports vellaLix.MPBF.RemindersSQL
Imports vellaLix.MPBF.SaveCache

Partial Public Class ClientView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IClient

#Region " ----------------------------- EVENTS --------------------------------- "

    ''' <summary>
    ''' The timestamped message boxes appear only when _debugStartup is set. Layout, practice
    ''' controls and grid restores run only at runtime. The calculation handlers, decimal places,
    ''' layout upgrade and Genogram button run whether or not DesignMode is set.
    ''' </summary>
    Private Sub ClientView_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Not DesignMode Then
            If _debugStartup Then
                MsgBox("7d: " & DateTime.Now.ToLongTimeString)
            End If
            If _debugStartup Then
                MsgBox("7d1: " & DateTime.Now.ToLongTimeString)
            End If

            ' The network flag both shows the first three practitioner buttons and enables the
            ' combo, so a standalone install gets a fixed practitioner with no buttons.
            Dim isNetwork As Boolean = My.MyApplication.NetworkVersion

            ' Buttons 0, 1 and 2 are indexed directly, so the editor must have at least three
            ' buttons.
            With cboPractitioner.Properties
                .Buttons(0).Visible = isNetwork
                .Buttons(1).Visible = isNetwork
                .Buttons(2).Visible = isNetwork
            End With
            cboPractitioner.Enabled = isNetwork

            ' The diet-type practices and any practice type not listed here leave
            ' PracticeSpecificControls unassigned.
            Select Case My.MyApplication.LANNEVEL.PracticeType
                Case PracticeTypeEnum.Dietetics, PracticeTypeEnum.Naturopathy, PracticeTypeEnum.Nutritionist
                    ' Practice specific controls not needed.
                Case PracticeTypeEnum.Psychology, PracticeTypeEnum.AddictionPsychology
                    If _debugStartup Then
                        MsgBox("7d2: " & DateTime.Now.ToLongTimeString)
                    End If

                    ' Psychology and AddictionPsychology both pass the current practice type
                    ' through, so the two share this branch but can get different controls.
                    PracticeSpecificControls = New DORRATRO.ControlBase(My.MyApplication.LANNEVEL.PracticeType, ClientLayout)
                    ' If the control is not found the following fault is raised:
                    'System.NullReferenceException was unhandled
                    '  Message=Object reference not set to an instance of an object
                    'The handler for ControlBase ( ByVal theControl As DORRATRO.ControlBase ) 
                    'will pick up if the control is for a checkbox which changes the chart
                    'case status (ie auto checks the case closed check)
                    If _debugStartup Then
                        MsgBox("7d3: " & DateTime.Now.ToLongTimeString)
                    End If
                    ' The checkbox is looked up by name in ClientLayout after ControlBase has been
                    ' given that layout. Once it is hooked, each toggle runs CheckCaseClosed
                    ' through ClientCustomCheckEdit1_CheckedChanged.
                    AddHandler CType(ClientLayout.Controls("ClientCustomCheck1CheckEdit"), CheckEdit).CheckedChanged, AddressOf ClientCustomCheckEdit1_CheckedChanged

                Case PracticeTypeEnum.PhysicalTherapy
                    ' These practice types get their controls but no case-closed checkbox handler.
                    PracticeSpecificControls = New DORRATRO.ControlBase(PracticeTypeEnum.PhysicalTherapy, ClientLayout)
                Case PracticeTypeEnum.WeightLoss
                    PracticeSpecificControls = New DORRATRO.ControlBase(PracticeTypeEnum.WeightLoss, ClientLayout)
                Case PracticeTypeEnum.PsychiatricNursing
                    PracticeSpecificControls = New DORRATRO.ControlBase(PracticeTypeEnum.PsychiatricNursing, ClientLayout)
            End Select


            If _debugStartup Then
                MsgBox("7e: " & DateTime.Now.ToLongTimeString)
            End If
            ' An empty clientDetailsLayout skips LoadLayout, so the designer layout stays in
            ' place.
            If clientDetailsLayout <> String.Empty Then
                If _debugStartup Then
                    MsgBox(clientDetailsLayout)
                End If
                LoadLayout()
            Else
                If _debugStartup Then
                    MsgBox("clientDetailsLayout not found")
                End If
            End If

            If _debugStartup Then
                MsgBox("7f: " & DateTime.Now.ToLongTimeString)
            End If
            ' EndUpdate comes after LoadLayout, so the loaded layout changes are applied to
            ' ClientLayout together.
            ClientLayout.EndUpdate()

            ' Each grid view reads its own registry key, so column layouts persist per grid.
            gvReferral1.RestoreLayoutFromRegistry(regKeyReferrals1) ' these should be the last thing done before the close
            gvClientMedicalConditions.RestoreLayoutFromRegistry(regKeyMedicalConditionGridLayout)
            gvMedication.RestoreLayoutFromRegistry(regKeyMedicationGridLayout)
            gvDocuments.RestoreLayoutFromRegistry(regKeyDocumentGridLayout)
            gvContacts.RestoreLayoutFromRegistry(regKeyContactGridLayout)

        End If

        If _debugStartup Then
            MsgBox("7g: " & DateTime.Now.ToLongTimeString)
        End If
        ' These calls are outside the DesignMode check and run in the designer as well.
        AddPracticeSpecificCalculationHandlers()
        If _debugStartup Then
            MsgBox("7h: " & DateTime.Now.ToLongTimeString)
        End If
        SetNumericFieldsDecimalPlaces()
        AddNewControlsToClientLayout()
        ' The Genogram button is enabled only when FamilyShow.exe sits in the application's
        ' startup folder.
        If Not IO.File.Exists(String.Format("{0}\FamilyShow.exe", Application.StartupPath)) Then
            ClientForm.GenogramButton.Enabled = False
        Else
            ClientForm.GenogramButton.Enabled = True
        End If

        If _debugStartup Then
            MsgBox("7i: " & DateTime.Now.ToLongTimeString)
        End If

    End Sub

    Private Sub AddNewControlsToClientLayout()
        ' If incoming layout version is less than this release
        ' then add all controls added by programmer in this release here
        ' to the design of the Client layout
        If IsNothing(_layoutversion) Then Exit Sub

        Try
            ' The explanatory note item takes the place to the right of EmptySpaceItem16, and the
            ' spacer is then hidden.
            If _layoutversion = "1.3.0.0" Then
                ' MedChart version 2.8 Release
                ConsultExplanatoryNoteLayoutControl.RestoreFromCustomization(EmptySpaceItem16, DevExpress.XtraLayout.Utils.InsertType.Right)
                EmptySpaceItem16.HideToCustomization()
                _layoutversion = "2.8.0.0"
            End If
            If _layoutversion = "2.8.0.0" Then
                ' change to better layout
                rgrpGenderLayoutControlItem.RestoreFromCustomization(LayoutControlItem10, DevExpress.XtraLayout.Utils.InsertType.Bottom)
                _layoutversion = "2.10.0.0"
            End If
            If _layoutversion = "2.10.0.0" Then
                ' put emptyspace item under rblPostCode -> it is now a normal layout item without a caption
                chkMailingListLayoutItem.RestoreFromCustomization(LayoutControlItem14, DevExpress.XtraLayout.Utils.InsertType.Bottom)
                _layoutversion = "2.14.0.0"
            End If

            If _layoutversion = "2.14.0.0" Then
                ThirdPartyBillLookupEditLayoutControl.RestoreFromCustomization(PreferredPaymentTypeLayout, DevExpress.XtraLayout.Utils.InsertType.Right)
                _layoutversion = "2.17.0.0"
            End If

            If _layoutversion = "2.17.0.0" Then
                ' swap with GenderLayout
                EthnicityLayoutControlItem.RestoreFromCustomization(rgrpGenderLayoutControlItem, DevExpress.XtraLayout.Utils.InsertType.Bottom)
                _layoutversion = "2.19.0.0"
            End If

            If _layoutversion = "2.19.0.0" Then
                ' The Charts tab is added only for the diet-type practices, but every practice
                ' type still advances to the next version.
                If My.MyApplication.LANNEVEL.PracticeType = PracticeTypeEnum.Dietetics _
                    OrElse My.MyApplication.LANNEVEL.PracticeType = PracticeTypeEnum.Naturopathy _
                    OrElse My.MyApplication.LANNEVEL.PracticeType = PracticeTypeEnum.Nutritionist Then
                    Dim newTabpage As LayoutControlGroup = tbcClient.AddTabPage
                    newTabpage.Name = "tbpCharts"
                    newTabpage.Text = "Charts"
                    newTabpage.CaptionImage = (My.Resources.statistic_16)
                    DietChartsLayoutItem.RestoreFromCustomization(newTabpage)
                End If
                ' 2.19.0.0 is when the ability to add more documents or contacts
                ' was added. Up till then these layouts were set to HideToCustomization
                ' these next lines can be removed some version after 2.19.0.0
                If DocumentsLayoutControlItem.IsHidden Then
                    DocumentsLayoutControlItem.RestoreFromCustomization(LayoutControlGroup10, DevExpress.XtraLayout.Utils.InsertType.Top)
                End If
                btnAddDocLayoutItem.RestoreFromCustomization(DocumentsLayoutControlItem, DevExpress.XtraLayout.Utils.InsertType.Top)
                If ContactsLayoutControlItem.IsHidden Then
                    ContactsLayoutControlItem.RestoreFromCustomization(LayoutControlGroup11, DevExpress.XtraLayout.Utils.InsertType.Top)
                End If
                btnAddPhoneLayoutItem.RestoreFromCustomization(ContactsLayoutControlItem, DevExpress.XtraLayout.Utils.InsertType.Top)
                _layoutversion = "2.20.0.0"
            End If
            If _layoutversion = "2.20.0.0" Then
                If My.MyApplication.LANNEVEL.PracticeType = PracticeTypeEnum.Psychology _
                Then
                    ' The DASS tab goes on the consultation tab control and only for Psychology,
                    ' not AddictionPsychology. The item is found by name, not through a field.
                    Dim newTabpage As LayoutControlGroup = grpConsultationLayout.AddTabPage
                    newTabpage.Name = "tbpDASS42"
                    newTabpage.Text = "DASS (42)"
                    ClientLayout.Items.FindByName("DASSLayoutItem").RestoreFromCustomization(newTabpage)
                End If
                _layoutversion = "2.20.0.7"
            End If
            If _layoutversion = "2.20.0.7" Then
                If My.MyApplication.LANNEVEL.PracticeType = PracticeTypeEnum.Psychology _
                Then
                    ' when saving, should restore ony layout item with no MinSize setting
                    ' as to save for older versions it must be hidden to stop the error
                    ' MinSize not allowed.
                    ' This will only save the options ie Checked and Text
                    Dim newTabpage As LayoutControlGroup = grpConsultationLayout.AddTabPage
                    newTabpage.Name = "tbpDASS21"
                    newTabpage.Text = "DASS (21)"
                    ' The DASS (21) tab follows the same pattern as DASS (42) and is again limited
                    ' to Psychology.
                    ClientLayout.Items.FindByName("DASS21LayoutItem").RestoreFromCustomization(newTabpage)
                End If
                _layoutversion = "2.20.1.3"
            End If

            If _layoutversion = "2.20.1.3" Then
                ' From this step on, each block calls SaveLayout(True) before its changes and
                ' SaveLayout(False) after _layoutversion has been advanced.
                SaveLayout(True)
                AddEmailLayoutControlItem.RestoreFromCustomization(btnAddPhoneLayoutItem, DevExpress.XtraLayout.Utils.InsertType.Right)

                MaritalStatusLayoutControlItem.RestoreFromCustomization(EthnicityLayoutControlItem, DevExpress.XtraLayout.Utils.InsertType.Right)

                ' The invoicing tab is found by its name string and removed through RemoveItem
                ' rather than being hidden.
                Dim itemInvoicing = CType(ClientLayout.Items.FindByName("tbpInvoicing"), DevExpress.XtraLayout.BaseLayoutItem)
                RemoveItem(itemInvoicing)
                _layoutversion = "2.21.0.0"
                SaveLayout(False)
            End If
            If _layoutversion = "2.21.0.0" Then
                SaveLayout(True)
                If LayoutControlItem6.IsHidden Then
                    LayoutControlItem6.RestoreFromCustomization(LayoutControlItem7, DevExpress.XtraLayout.Utils.InsertType.Top)
                    ' When the title item is restored, a new empty space item named "emptyTitle"
                    ' is added to its right in LayoutControlGroup2.
                    Dim esiTitle As New DevExpress.XtraLayout.EmptySpaceItem
                    esiTitle.Name = "emptyTitle"
                    LayoutControlGroup2.AddItem(esiTitle, LayoutControlItem6, DevExpress.XtraLayout.Utils.InsertType.Right)
                End If
                _layoutversion = "2.21.2.9"
                SaveLayout(False)
            End If
            If _layoutversion = "2.21.2.9" Then
                SaveLayout(True)
                If AgeLayoutControlItem.IsHidden Then
                    AgeLayoutControlItem.RestoreFromCustomization(LayoutControlItem10, DevExpress.XtraLayout.Utils.InsertType.Right)
                End If
                _layoutversion = "2.21.5.0"
                SaveLayout(False)
            End If
            If _layoutversion = "2.21.5.0" Then
                SaveLayout(True)
                If AddEmailLayoutControlItem.IsHidden Then
                    AddEmailLayoutControlItem.RestoreFromCustomization(btnAddPhoneLayoutItem, DevExpress.XtraLayout.Utils.InsertType.Right)
                End If
                ' Number of Contacts control was added in 2.19.0.0 but didn't have a name so upgrade for this didn't work
                If ContactsLayoutControlItem.IsHidden Then
                    ContactsLayoutControlItem.RestoreFromCustomization(LayoutControlGroup11)
                End If
                _layoutversion = "2.21.6.2"
                SaveLayout(False)
            End If
            If _layoutversion = "2.21.6.2" Then
                SaveLayout(True)
                If CancelledQtyLayoutItem.IsHidden Then
                    ' The cancelled quantity item goes to the right of LayoutControlItem14, but
                    ' only if it is still hidden.
                    CancelledQtyLayoutItem.RestoreFromCustomization(LayoutControlItem14, DevExpress.XtraLayout.Utils.InsertType.Right)
                End If
                _layoutversion = "3.0.0.0"
                SaveLayout(False)
            End If
            ' for all layouts less than 3.x
            If chkMailingListLayoutItem.TextVisible Then chkMailingList.Text = ""

            If _layoutversion = "3.0.0.0" Then
                SaveLayout(True)
                If btnPrintAllContactsLayoutItem.IsHidden Then
                    btnPrintAllContactsLayoutItem.RestoreFromCustomization(ContactsLayoutControlItem, DevExpress.XtraLayout.Utils.InsertType.Bottom)
                    btnPrintAllDocs_LayoutItem.RestoreFromCustomization(DocumentsLayoutControlItem, DevExpress.XtraLayout.Utils.InsertType.Bottom)
                    ' MaxSize is only honoured with Custom size constraints. A width of 0 leaves
                    ' the width unlimited while the height is capped at 30.
                    btnPrintAllContactsLayoutItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
                    btnPrintAllContactsLayoutItem.MaxSize = New Size(0, 30)
                    btnPrintAllDocs_LayoutItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
                    btnPrintAllDocs_LayoutItem.MaxSize = New Size(0, 30)
                End If
                _layoutversion = "3.5.0.0"
                SaveLayout(False)
            End If
            If _layoutversion = "3.5.0.0" Or _layoutversion = "3.8.0.2" Then
                SaveLayout(True)
                ' The Tasks tab is restored next to Documents without a hidden check, then forced
                ' to Always visible along with its grid.
                tbpTasks.RestoreFromCustomization(tbpDocuments, DevExpress.XtraLayout.Utils.InsertType.Right)
                If PreferredConsultationTypeLayout.IsHidden Then
                    PreferredConsultationTypeLayout.RestoreFromCustomization(PreferredPaymentTypeLayout, DevExpress.XtraLayout.Utils.InsertType.Bottom)
                End If
                If lciReferredBy.IsHidden Then
                    ' ReferralSource and ReferredBy were originally in the same group so group was "RestoreFromCustomization"
                    ' but they had to be moved to different groups.
                    lciReferredBy.RestoreFromCustomization(grdReferralLayout, DevExpress.XtraLayout.Utils.InsertType.Bottom)
                End If
                tbpTasks.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                lciGridTasks.RestoreFromCustomization(tbpTasks)
                lciGridTasks.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                ' The appointments-this-year item is restored beside LayoutControlItem14 and
                ' forced visible only when it was hidden.
                If lciAppointmentsThisYear.IsHidden Then
                    lciAppointmentsThisYear.RestoreFromCustomization(LayoutControlItem14, DevExpress.XtraLayout.Utils.InsertType.Right)

                    lciAppointmentsThisYear.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                End If
                _layoutversion = "4.0.0.0"
                SaveLayout(False)
            End If
            If _layoutversion = "4.0.0.0" Then
                ' Not sure if tbpCharts has to be restored or was inadvertently deleted.
                ' This will not do any harm if the tbp already exists.
                If tbcClient.TabPages.FindByName("tbpCharts") Is Nothing Then
                    Dim tbpCharts As LayoutControlGroup = tbcClient.AddTabPage
                    tbpCharts.Name = "tbpCharts"
                    tbpCharts.Text = "Charts"
                    tbpCharts.CaptionImage = (My.Resources.statistic_16)
                    DietChartsLayoutItem.RestoreFromCustomization(tbpCharts)
                End If
                _layoutversion = "4.3.0.0"
                SaveLayout(False)
            End If
            If _layoutversion = "4.3.0.0" Then
                ' This will not do any harm if the tbpBodyChart already exists.
                If tbcClient.TabPages.FindByName("tbpBodyChart") Is Nothing Then
                    Dim tbpBodyChart As LayoutControlGroup = tbcClient.AddTabPage
                    tbpBodyChart.Name = "tbpBodyChart"
                    tbpBodyChart.Text = "BodyChart"
                    tbpBodyChart.CaptionImage = (My.Resources.BodyChartIcon)
                    Select Case My.MyApplication.LANNEVEL.PracticeType
                        ' For these practice types the tab stays visible, and LANNEVEL is set to
                        ' show the body chart with BodyChartMain.jpg from the startup folder as
                        ' its default.
                        Case PracticeTypeEnum.Naturopathy, PracticeTypeEnum.Massage, PracticeTypeEnum.Chiropractic,
                            PracticeTypeEnum.WeightLoss, PracticeTypeEnum.Osteopathy
                            ' show the demo body chart until the user chooses another
                            My.MyApplication.LANNEVEL.ShowBodyChart = True
                            My.MyApplication.LANNEVEL.DefaultBodyChart = IO.Path.Combine(Application.StartupPath, "BodyChartMain.jpg")
                        Case Else
                            ' For all other practice types the new tab is hidden to customization,
                            ' so users can still bring it back.
                            tbcClient.TabPages.FindByName("tbpBodyChart").HideToCustomization()
                    End Select
                    ' Adding a tab page can change the selection, so Contact Details is reselected
                    ' afterwards.
                    tbcClient.SelectedTabPage = tbpContactDetails
                End If
                _layoutversion = "4.3.1.0"
                SaveLayout(False)
            End If
        Catch ex As Exception
            ' if there is a problem upgrading the layout just catch and move on.
            _layoutversion = "4.3.1.0"
            SaveLayout(False)
            HandledExceptionManager.ReportBug("Layout Upgrade: " & ex.Message, True)
        End Try

    End Sub

    ''' <summary>
    ''' Spin edits 1 and 2 drive the height/weight calculation, and 4 and 6 drive the waist/hip
    ''' calculation. Each is found by name in ClientLayout. Psychology gets the same handlers only
    ''' when PsychDietCalculations is set, and AddictionPsychology gets none.
    ''' </summary>
    Private Sub AddPracticeSpecificCalculationHandlers()
        Select Case My.MyApplication.LANNEVEL.PracticeType
            Case PracticeTypeEnum.Dietetics, PracticeTypeEnum.Naturopathy, PracticeTypeEnum.Nutritionist
                AddHandler CType(ClientLayout.Controls("CNumeric1SpinEdit"), SpinEdit).EditValueChanged, AddressOf HeightWeight_EditValueChanged
                AddHandler CType(ClientLayout.Controls("CNumeric2SpinEdit"), SpinEdit).EditValueChanged, AddressOf HeightWeight_EditValueChanged
                AddHandler CType(ClientLayout.Controls("CNumeric4SpinEdit"), SpinEdit).EditValueChanged, AddressOf WaistHip_EditValueChanged
                AddHandler CType(ClientLayout.Controls("CNumeric6SpinEdit"), SpinEdit).EditValueChanged, AddressOf WaistHip_EditValueChanged
            Case PracticeTypeEnum.Psychology
                If My.MyApplication.LANNEVEL.PsychDietCalculations Then
                    AddHandler CType(ClientLayout.Controls("CNumeric1SpinEdit"), SpinEdit).EditValueChanged, AddressOf HeightWeight_EditValueChanged
                    AddHandler CType(ClientLayout.Controls("CNumeric2SpinEdit"), SpinEdit).EditValueChanged, AddressOf HeightWeight_EditValueChanged
                    AddHandler CType(ClientLayout.Controls("CNumeric4SpinEdit"), SpinEdit).EditValueChanged, AddressOf WaistHip_EditValueChanged
                    AddHandler CType(ClientLayout.Controls("CNumeric6SpinEdit"), SpinEdit).EditValueChanged, AddressOf WaistHip_EditValueChanged
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The maintenance tables are synced before the presenter reloads its lookups, so the reload
    ''' reads the synced data. With no presenter, nothing happens.
    ''' </summary>
    Public Sub LoadClientViewLookups()    ' Used in LoadList
        If Not (presenter Is Nothing) Then
            SyncMaintenanceTables()
            presenter.ReloadLookups()
        End If
    End Sub

    Private Sub ClientCustomCheckEdit1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        CheckCaseClosed()
    End Sub

    ''' <summary>
    ''' The sync goes through the open MainForm, looked up by name, and covers only the Maintenance
    ''' scope group.
    ''' </summary>
    Private Shared Sub SyncMaintenanceTables()
        CType(My.Application.OpenForms("MainForm"), MainForm).SyncGroup(MPSync.MPSync.ScopeGroup.Maintenance)
    End Sub

    ''' <summary>
    ''' This runs each time the user closes the layout customization window. Contact Details is
    ''' reselected before SaveLayout(False), so the stored layout opens on that tab.
    ''' </summary>
    Private Sub ClientLayout_HideCustomization(ByVal sender As Object, ByVal e As EventArgs) Handles ClientLayout.HideCustomization
        ' in case notes were selected at time layout was saved
        tbcClient.SelectedTabPage = tbpContactDetails
        SaveLayout(False)
    End Sub

    ''' <summary>
    ''' Toggling any of the three reminder checkboxes sets RemindersHaveChanged. Nothing here clears
    ''' the flag again.
    ''' </summary>
    Private Sub ReminderCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SMS_ReminderCheckEdit.CheckedChanged, Email_ReminderCheckEdit.CheckedChanged, Phone_ReminderCheckEdit.CheckedChanged      ' 3.8.0.0
        RemindersHaveChanged = True
    End Sub

#End Region

#Region " ----------------------------- PROPERTIES --------------------------------- "

    ''' <summary>
    ''' The setter stores the consultation first, then fills the previous-appointment details, or
    ''' clears them when given Nothing. The getter returns whatever was stored.
    ''' </summary>
    Public Property MostPreviousAppointment() As ConsultationDataSet Implements IClient.MostPreviousAppointment
        Get
            Return _mostPreviousConsult
        End Get
        Set(ByVal consultation As ConsultationDataSet)
            _mostPreviousConsult = consultation
            If Not consultation Is Nothing Then
                SetPreviousConsultDetails()
            Else
                ClearPreviousConsultDetails()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each control name is built from a prefix, a 1-based index and a suffix. Index 3 for spin
    ''' edits becomes STR__CNumeric &amp; "3" &amp; STR__SpinEdit. Every matching spin, memo and
    ''' check edit gets the no-data ErrorText. A count of zero skips its loop.
    ''' </summary>
    Private Sub ClearPreviousConsultDetails()
        For SpinEditQty As Integer = 1 To _consultSpinEditQty
            CType(ClientLayout.Controls(String.Format("{0}{1}{2}", STR__CNumeric, SpinEditQty, STR__SpinEdit)), SpinEdit).ErrorText = STR__LastApptNoDataAvailable
        Next

        For CtrlMemoEditQty As Integer = 1 To _consultMemoEditQty
            CType(ClientLayout.Controls(String.Format("{0}{1}{2}", STR__CText, CtrlMemoEditQty, STR__MemoEdit)), MemoEdit).ErrorText = STR__LastApptNoDataAvailable
        Next

        For CheckEditQty As Integer = 1 To _consultCheckEditQty
            CType(ClientLayout.Controls(String.Format("{0}{1}{2}", STR__CBool, CheckEditQty, STR__CheckEdit)), CheckEdit).ErrorText = STR__LastApptNoDataAvailable
        Next

    End Sub

#End Region


End Class
