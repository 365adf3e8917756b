Imports System.ComponentModel
Imports System.Text
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data.Filtering


Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraDashboard
Imports System.IO
Imports DevExpress.XtraReports
Imports vellaLix.MPBFSQL

Partial Public Class MainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements MPPresenter.IMain, MPSync.ISyncView, MPGCal.IGCal

    'Properties 
    Public Shared Property OKToClose As Boolean = True

    ''' <summary>
    ''' This per-user folder, built from UserFiles and UserID, holds the recent-client and
    ''' recent-transaction files.
    ''' </summary>
    Dim _userDir As String = Path.Combine(My.MyApplication.LANNEVEL.UserFiles, My.MyApplication.UserID.ToString)

    Dim _NotificationID As Guid = Guid.Empty
    Friend arMRUClientList As MRUArrayList = Nothing
    Friend arMRUTransactionList As MRUArrayList = Nothing

    Private WithEvents navbaritmMYOBExports As NavBarItem

    Dim ShutDownOnClose As Boolean = False
    'Properties
    Dim _countryCode As String = My.MyApplication.LANNEVEL.CountryCode
    Dim _practiceName As String = My.MyApplication.LANNEVEL.PracticeName
    Dim _userID As Integer = My.MyApplication.UserID
    Dim _accessLevel As Integer = My.MyApplication.AccessLevel
    Dim _userName As String = My.MyApplication.UserName

    Property LastActiveTemplateName As String = ""

    Sub New()

        ' This call is required by the Windows Form Designer.

        ' Add any initialization after the InitializeComponent() call.
        'Skin stuff 7/5/2010
        'This block of code enables the Some Dx.  forms to be rendered with a ribbon interface at runtime.
        DevExpress.XtraEditors.Popup.PopupBaseForm.ForceRemotingCompatibilityMode = True

        'Have to register the bonus skins in code to allow the forced rendering of componentss with visual studio skin.
        DevExpress.UserSkins.BonusSkins.Register()

        Me.Visible = False ' true at end of form_load
        InitializeComponent()
        ' ~~~~~ Add any initialization after the InitializeComponent() call
        LoadSystem()

    End Sub

    Public Property MainFormRibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
        Get
            Return RibbonControl1
        End Get
        Set(value As DevExpress.XtraBars.Ribbon.RibbonControl)
            ' This only swaps the field. The ribbon placed by the designer stays on the form.
            RibbonControl1 = value
        End Set
    End Property

    Private Sub LoadSystem()

        ' _isSyncInstalled is only read on a network install and otherwise stays False, so the
        ' sync features below can only appear on network versions.
        _isNetworkVersion = My.MyApplication.NetworkVersion
        If _isNetworkVersion = True Then
            _isSyncInstalled = My.MyApplication.LANNEVEL.ComputerSyncs
        End If

        If Debugger.IsAttached = True Then
            'This section of code is to test the ribbon as the forms cant be created without destroying the actual ribbon control...
            barbtnitmTestForm.Visibility = BarItemVisibility.Always
        Else
            barbtnitmTestForm.Visibility = BarItemVisibility.Never
        End If

        ' The match is on the exact user name "Admin", or any user while a debugger is attached.
        If My.MyApplication.UserName = "Admin" Or Debugger.IsAttached Then
            barbtnItmResetTransactions.Visibility = BarItemVisibility.Always
        Else
            barbtnItmResetTransactions.Visibility = BarItemVisibility.Never
        End If

        'Mod to option the fetch of most recent client tab tp make the last used the first user sees at start.
        Dim stActiveClientTab As String = My.Computer.Registry.CurrentUser.GetValue(regKeyMainClientTab, "")
        Dim memRemoteInstallInstructions As MemoryStream
        ' When nothing is saved, the tab set in the designer stays selected. Any saved value other
        ' than the previous-appointments tab opens the recent-clients tab.
        If String.IsNullOrEmpty(stActiveClientTab) = False Then
            Select Case stActiveClientTab
                Case tbpPrevAppt.Name
                    tbpClientNav.SelectedTabPage = tbpPrevAppt
                Case Else
                    tbpClientNav.SelectedTabPage = tbpClientMRU
            End Select
        End If

        ' The RTF resource string is turned into bytes using the system ANSI code page before it
        ' is loaded.
        memRemoteInstallInstructions = New MemoryStream(System.Text.Encoding.Default.GetBytes(My.Resources.RemindersHowTo))
        RichEditControl1.ActiveViewType = RichEditViewType.Simple
        RichEditControl1.LoadDocument(memRemoteInstallInstructions, DevExpress.XtraRichEdit.DocumentFormat.Rtf)

    End Sub

    Private Sub MainForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            GetHelp()
        ElseIf e.Control AndAlso e.KeyCode = Keys.F Then
            FindClient()
        End If
    End Sub


    Private Sub MainForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' An error that no screen catches is reported and the program goes on, as .NET's own error
        ' dialog lets it. Mono ends the program instead (Application.Exit), which closes a modal
        ' screen such as Options without enabling the main window again.
        AddHandler Application.ThreadException, Sub(s, ex) HandledExceptionManager.ReportBug(ex.Exception.Message, False)
        Try
            My.Application.WriteToEventLog("Loaded")

            ' The title shows the file version of the running executable.
            Dim versionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
            Me.Text = "vellaLix - " & versionInfo.FileVersion


            Me.arMRUClientList = New MRUArrayList(Me.pnlMRUClients, Me.imageCollectionPins.Images(0), Me.imageCollectionPins.Images(1), 10)
            AddHandler Me.arMRUClientList.LabelClicked, AddressOf Me.OnClientLabelClicked
            Me.InitMostRecentList(Me.arMRUClientList, Path.Combine(_userDir, mrClientsFileName))


            Me.arMRUTransactionList = New MRUArrayList(Me.pnlMRUTransactions, Me.imageCollectionPins.Images(0), Me.imageCollectionPins.Images(1), 20)
            AddHandler Me.arMRUTransactionList.LabelClicked, AddressOf Me.OnTransactionLabelClicked
            Me.InitMostRecentList(Me.arMRUTransactionList, Path.Combine(_userDir, mrTransactionsFileName))

            ' This finishes building the ribbon while the form is still hidden, so the page and
            ' item changes that follow act on a fully created ribbon.
            Me.RibbonControl1.ForceInitialize()

            If My.Application._debugStartup = True Then MsgBox("Pre")
            presenter = New MPPresenter.MainPresenter(Me)
            If My.Application._debugStartup = True Then MsgBox(1)
            LocationColourUpdate()

            baritmLocation.EditValue = My.MyApplication.LANNEVEL.UserCurrentLocation

            'Skin stuff 8/11/2010 Sets the from types to the same skin thorughout
            ' Add skins to the combobox.
            For i As Integer = 0 To DevExpress.Skins.SkinManager.Default.Skins.Count - 1
                Me.ddSkin.Items.Add(DevExpress.Skins.SkinManager.Default.Skins(i).SkinName)
            Next
            ' "<None>" is added before sorting, so it is placed among the skin names instead of
            ' staying last.
            Me.ddSkin.Items.Add("<None>")
            Me.ddSkin.Sorted = True

            ' The Handles clause already wires this handler, so it is detached while the saved
            ' skin is put in the box; otherwise the change event would write the value straight
            ' back to LANNEVEL.Skin. Keep this RemoveHandler paired with the AddHandler below, or the
            ' handler ends up attached twice and runs twice per change.
            RemoveHandler baredtitmSkin.EditValueChanged, AddressOf baredtitmSkin_EditValueChanged
            baredtitmSkin.EditValue = My.MyApplication.LANNEVEL.Skin

            AddHandler baredtitmSkin.EditValueChanged, AddressOf baredtitmSkin_EditValueChanged
            ' The change event was off when the value was set, so the saved skin has to be applied
            ' here.
            SetSkin(My.MyApplication.LANNEVEL.Skin)

            RibbonControl1.SelectedPage = pgeAppointments

            If My.Application._debugStartup = True Then MsgBox("1a")
            'START of new license manager code for web and base 7/07/2010
            SetHyperlinkTextBasedOnLicenseType()
            If My.Application._debugStartup = True Then MsgBox(2)
            'END of new license manager code for web and base 7/07/2010

            barbtnitmSync.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            barbtnitmSyncFiles.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            barbtnitmRecreateAppointments.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            pgegrpSyncAppt.Visible = False
            pgeSyncClient.Visible = False
            pgeSync.Visible = False
            pgeSyncInv.Visible = False
            pgeSyncLetters.Visible = False
            pgeSyncReports.Visible = False

            If _isNetworkVersion = True AndAlso _isSyncInstalled = True Then
                statBarLastUpdate1.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                barbtnitmSync.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                barbtnitmSyncFiles.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                barbtnitmRecreateAppointments.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                pgegrpSyncAppt.Visible = True
                pgeSyncClient.Visible = True
                pgeSync.Visible = True
                pgeSyncInv.Visible = True
                pgeSyncLetters.Visible = True
                pgeSyncReports.Visible = True
            Else
                statBarLastUpdate1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                ' statBarNetworkMode is hidden here but is never shown in this method.
                statBarNetworkMode.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                barbtnitmSync.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                barbtnitmSyncFiles.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                barbtnitmRecreateAppointments.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                pgegrpSyncAppt.Visible = False
                pgeSyncClient.Visible = False
                pgeSync.Visible = False
                pgeSyncInv.Visible = False
                pgeSyncLetters.Visible = False
                pgeSyncReports.Visible = False
            End If

            If My.Application._debugStartup = True Then MsgBox(3)
            ' This matches the network check above, because _isSyncInstalled can only be True on a
            ' network install.
            If _isSyncInstalled = True Then
                _mPSync = New MPSync.Main()
                'Call the sync startup method from the main forms load.
                _mPSync.Startup(Me, False)
            End If

            If My.Application._debugStartup = True Then MsgBox(5)
            LoadLetterTemplates()

            ' This must run after LoadLetterTemplates, because that call can replace an empty
            ' TemplateLocation with the user files folder, and the watcher should follow the final
            ' value.
            If Directory.Exists(My.MyApplication.LANNEVEL.TemplateLocation) = True Then
                LoadTemplateFolderWatcher()
            End If

            LoadCustomReports()
            LoadDataMaintenanceLinks()

            'Getting SMS Credit count and posting to toolstrip
            Dim mySMSHelper As New SMSHelper
            ' The balance item is hidden when no SMS details are entered. Otherwise the balance is
            ' fetched in the background so that loading is not held up.
            If mySMSHelper.SMSDetailsEntered() = False Then
                SMSBalance.Visibility = BarItemVisibility.Never
            Else
                CheckSMSBalanceBackground()
            End If

            If My.Application._debugStartup = True Then MsgBox(8)

            StartNotificationTimer()

            If My.MyApplication.LANNEVEL.CheckForUpdatesOnStartup Then
                UpdateCheckTimer = New Windows.Forms.Timer
                ' 30000 ms means the timer first fires 30 seconds after startup, and only when the
                ' setting asks for an update check.
                UpdateCheckTimer.Interval = 30000
                UpdateCheckTimer.Start()
            End If

            'From Designer - but I can trigger earlier in Me Load Event
            LoadDictionaries()

            ' These handlers are attached only now, after baritmLocation.EditValue and the date
            ' navigator have been set up, so that startup does not run the location change logic.
            AddHandler baritmLocation.EditValueChanged, AddressOf Me.baritmLocation_EditValueChanged
            AddHandler Me.DateNavigator1.TodayButton.Click, AddressOf Me.DateNavigator1_TodayButtonClick

            'This forces the menu to display the first topic and hide ther rest
            NavBarControlMain.Refresh()

            Me.Visible = True
            Me.WindowState = FormWindowState.Maximized

            AddNavHandlers()
        Catch ex As Exception
            ' Startup errors are shown with their stack trace instead of ending the program, so
            ' the form may stay open only half set up.
            XtraMessageBox.Show(ex.Message & vbNewLine & ex.StackTrace, "Error on startup", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This runs on success and on failure. Item returns Nothing when no form named
            ' "SplashForm" is open, and then there is nothing to close.
            My.Application.OpenForms.Item("SplashForm")?.Close()
        End Try
    End Sub

#Region " SKIN STUFF "
    Private Sub baredtitmSkin_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles baredtitmSkin.EditValueChanged
        Dim sSkin = baredtitmSkin.EditValue.ToString

        SetSkin(sSkin)
        ' The skin is applied first, then the name is stored, so it is used again at the next
        ' start.
        My.MyApplication.LANNEVEL.Skin = sSkin
    End Sub
#End Region

    Private Sub navbaritmAppointmentSummary_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmAppointmentSummary.LinkClicked
        GetAppointmentSummaryReport()
    End Sub

    Private Sub navbaritmClientAnalysis_LinkClicked(sender As Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navbaritmClientAnalysis.LinkClicked
        GetClientAnalysis()
    End Sub

    Private WithEvents templateFolderWatcher As System.IO.FileSystemWatcher

    Private Sub LoadTemplateFolderWatcher()

        If Not IsNothing(templateFolderWatcher) Then
            templateFolderWatcher = Nothing
        End If

        templateFolderWatcher = New FileSystemWatcher(My.MyApplication.LANNEVEL.TemplateLocation)
        templateFolderWatcher.EnableRaisingEvents = True
        ' Only top-level files are watched, which matches the TopDirectoryOnly search in
        ' LoadLetterTemplates.
        templateFolderWatcher.IncludeSubdirectories = False

    End Sub

    Public Sub LoadLetterTemplates()

        'We need to clear the template list and recreate from files as they can be changing through the use of the templates folder watcher.
        navgrpLetters.ItemLinks.Clear()
        Dim files() As String

        Dim templatesLocation As String = My.MyApplication.LANNEVEL.TemplateLocation

        ' An empty setting falls back to the user files folder, and that choice is saved. The
        ' message appears only when that folder is empty as well.
        If templatesLocation = String.Empty Then
            Dim newlocation As String = My.MyApplication.LANNEVEL.UserFiles
            If String.Empty.Equals(newlocation) Then
                XtraMessageBox.Show("Letter Template location not set - Please select the location of your vellaLix Letter Templates in the Options window", "Template Location not set", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            Else
                My.MyApplication.LANNEVEL.TemplateLocation = newlocation
                templatesLocation = newlocation
            End If

        End If

        'If the directory does not exist end here.
        If System.IO.Directory.Exists(templatesLocation) = False Then Exit Sub

        files = System.IO.Directory.GetFiles(templatesLocation, "*.*", SearchOption.TopDirectoryOnly)

        For Each fileName As String In files
            ' fileName is the full path, so a "~" anywhere in it is enough to skip the file. This
            ' drops Word's "~$" lock files, but if the folder path itself contains "~", no
            ' template is listed. The extension test ignores case and accepts only .doc, .docx and
            ' .rtf.
            If fileName.Contains("~") = False AndAlso (fileName.EndsWith(".doc", StringComparison.OrdinalIgnoreCase) Or fileName.EndsWith(".docx", StringComparison.OrdinalIgnoreCase) Or fileName.EndsWith(".rtf", StringComparison.OrdinalIgnoreCase)) Then
                Dim templateName As String = System.IO.Path.GetFileNameWithoutExtension(fileName)

                Dim navItem As New NavBarItem
                With navItem
                    .Caption = templateName
                    ' The name comes from the file name without its extension, so "Report.doc" and
                    ' "Report.docx" give two items with the same caption and Name.
                    .Name = templateName
                    ' The names must match exactly, including case. Any other template gets the
                    ' generic icon.
                    Select Case templateName
                        Case "Appointment Letter"
                            .SmallImage = My.Resources.document_clock_16
                            .LargeImage = My.Resources.document_clock_24
                        Case "Meal Plan"
                            .SmallImage = My.Resources.black_folder_16
                            .LargeImage = My.Resources.black_folder_24
                        Case "Action Plan"
                            .SmallImage = My.Resources.folder_next_16
                            .LargeImage = My.Resources.folder_next_24
                        Case "Intro Letter"
                            .SmallImage = My.Resources.conciliation_info_16
                            .LargeImage = My.Resources.conciliation_info_24
                        Case "Doctors Letter"
                            .SmallImage = My.Resources.nurse_write_16
                            .LargeImage = My.Resources.nurse_write_24
                        Case Else
                            .SmallImage = My.Resources.document_write_16
                            .LargeImage = My.Resources.document_write_24
                    End Select

                End With
                navgrpLetters.ItemLinks.Add(navItem)
                AddHandler navItem.LinkClicked, AddressOf Me.navbaritmStandardLetter_LinkClicked
            End If
        Next

    End Sub


    Public WithEvents NotificationTimer As System.Windows.Forms.Timer

End Class
