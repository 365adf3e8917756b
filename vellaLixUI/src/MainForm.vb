' Declares part of the main application window as a DevExpress ribbon form that implements the
' IMain presenter interface, the ISyncView interface of MPSync and the IGCal interface of MPGCal.
' It holds the ribbon and bar items, navigation bar groups and items, a client appointment grid
' view with its columns, and a rich edit control. It also holds private state for synchronisation
' timing, update checks, most-recently-used file names, the active template editor, the location
' list and alert display. The designer attribute on the class marks these declarations as managed
' by the Windows Forms designer.
Imports vellaLix.DORRATRO
Imports vellaLix.MPPresenter
Imports vellaLix.MPBF
Imports vellaLix.MPBF.MPBFCommon
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports System.Net.Mail
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraTabbedMdi
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data.Filtering
Imports vellaLix.MPBF.PatientInvoice
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraNavBar
Imports System.Runtime.InteropServices
Imports System.Threading
Imports vellaLix.MPBF.Bank
Imports DevExpress.XtraRichEdit
Imports vellaLix.MPBF.Letters
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars.Ribbon
Imports vellaLix.MPBFSQL
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.Dashboard
Imports DevExpress.Dashboard.Designer
Imports DevExpress.Dashboard.Viewer
Imports myDashboard
Imports DevExpress.XtraCharts
Imports DevExpress.Office
Imports DevExpress.Office.Utils
Imports vellaLix.MPBF.AppointmentBookDataSetTableAdapters
Imports System.ComponentModel
Imports vellaLix.MPBF.LocationsDataSet
Imports DevExpress.XtraScheduler.Outlook
Imports DevExpress.XtraScheduler.Outlook.Native
Imports DevExpress.XtraRichEdit.API.Native

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements MPPresenter.IMain, MPSync.ISyncView, MPGCal.IGCal

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field here is declared WithEvents so that methods with Handles clauses can
    ''' subscribe to its events. In Visual Basic, assigning a new object to such a field detaches
    ''' those handlers from the old object and attaches them to the new one, so replacing a control
    ''' at run time keeps its handlers wired.
    ''' </summary>
    Friend WithEvents barbtnitmExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents baritmSystem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents baritmWindows As DevExpress.XtraBars.BarSubItem
    Friend WithEvents MDIForms As DevExpress.XtraBars.BarMdiChildrenListItem
    Friend WithEvents DefaultToolTipController1 As DevExpress.Utils.DefaultToolTipController
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents baritmHelp As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barbtnitmSendScreenshot As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmOnlineHelp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmAbout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmHelpSmall As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnmnuOptions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents statBarLeft As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents statusBarRight As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barbtnUsers As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents baritmView As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barbtnWeekCal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnMonthCal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmToday As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmDay As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmWorkWeek As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmWeek As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmMonth As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem8 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barbtnitmMenuNewAppointment As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmMenuNewPatient As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents barbtnitmTemplates As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmMaintenance As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Public rather than Friend, so code outside this assembly can read or replace the binding
    ''' source, and that also rewires any Handles clauses bound to it.
    ''' </summary>
    Public WithEvents AppointmentsBindingSource As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' Public, so other code can reach the tabbed MDI manager that presents MDI child forms as
    ''' tabs.
    ''' </summary>
    Public WithEvents XtraTabbedMdiManager1 As DevExpress.XtraTabbedMdi.XtraTabbedMdiManager
    Friend WithEvents barbtnitmTestForm As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmClientBirthdays As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmClientExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents baritmReports As DevExpress.XtraBars.BarSubItem
    Friend WithEvents baritmFile As DevExpress.XtraBars.BarSubItem
    Friend WithEvents barbtnitmExitSmall As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmHelp As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents baritmLocation As DevExpress.XtraBars.BarEditItem
    Friend WithEvents barbtnitmNewClient As DevExpress.XtraBars.BarButtonItem
    Public WithEvents barbtnitmNewAppointment As DevExpress.XtraBars.BarButtonItem
    Public WithEvents barbtnitmTransactionSummary As DevExpress.XtraBars.BarButtonItem
    Public WithEvents barbtnitmRemindersSmall As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmPaymentDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmSetupWizard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmActivateLicense As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents baritmLetters As DevExpress.XtraBars.BarSubItem
    Friend WithEvents baritmLetterEditor As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents baritmTemplateEditor As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmAppointments As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents barbtnitmClients As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents barbtnitmOptions As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents barbtnExitApp As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents barbtnitmReports As DevExpress.XtraBars.BarLargeButtonItem
    Public WithEvents barbtnitmMergeClientRecords As DevExpress.XtraBars.BarButtonItem
    Public WithEvents barbtnitmReferralReport As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' The ribbon and its status bar are Public, unlike most bar items, so code outside the
    ''' assembly can reach them directly.
    ''' </summary>
    Public WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Public WithEvents RibbonStatusBar1 As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Public WithEvents barbtnitmApptSummary As DevExpress.XtraBars.BarButtonItem
    Public WithEvents barbtnitmNewClientWindow As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A grid view with four columns declared beside it; the columns take effect only once they are
    ''' added to a view's Columns collection.
    ''' </summary>
    Friend WithEvents gvClientAppts As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colAppointmentGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colApptDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colConsultType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents navbaritmExpensesReport As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents navgrpDataMaintenance As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents baredtitmGettingStarted As DevExpress.XtraBars.BarEditItem
    ''' <summary>
    ''' A repository item is a DevExpress editor template, and bar edit items draw and edit their
    ''' values through one; this one renders a hyperlink.
    ''' </summary>
    Friend WithEvents GettingStartedHyperLinkEdit As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents barbtnitemClientImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmGettingStarted As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents navbaritmReferralValueReport As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents navgrpReminders As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer3 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents RichEditControl1 As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents SystemRibbonPageCategory As DevExpress.XtraBars.Ribbon.RibbonPageCategory
    Friend WithEvents navbaritmDashbaord As DevExpress.XtraNavBar.NavBarItem

    ''' <summary>
    ''' False until set; a Boolean flag paired with _mPSync below.
    ''' </summary>
    Private _googleSyncInProgress As Boolean
    Private _mPSync As MPSync.Main
    ''' <summary>
    ''' Friend, so any code in this assembly can read or write it; starts at 0.
    ''' </summary>
    Friend IdleDuration As Double
    ''' <summary>
    ''' Presenter field typed to MainPresenter; the form itself implements IMain for it.
    ''' </summary>
    Private presenter As MPPresenter.MainPresenter
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handlers may touch controls
    ''' directly without marshalling.
    ''' </summary>
    Private WithEvents UpdateCheckTimer As System.Windows.Forms.Timer
    Private _isNetworkVersion As Boolean
    Private _isSyncInstalled As Boolean
    ''' <summary>
    ''' A re-entrancy flag; it starts False, like the other Boolean fields here.
    ''' </summary>
    Private _dateNavigatorProcessing As Boolean
#Region "MRU Clients"
    ''' <summary>
    ''' Holds only a file name with no directory part, so where the file lives depends on the path
    ''' it is later combined with.
    ''' </summary>
    Private Const mrClientsFileName As String = "MRUClients.ini"
#End Region
#Region "MRU Transactions"
    ''' <summary>
    ''' Same form as the clients file name above: a bare file name with no directory.
    ''' </summary>
    Private Const mrTransactionsFileName As String = "MRUTransactions.ini"
#End Region
    ''' <summary>
    ''' Shared, so one appointment book view is held for the MainForm type as a whole and is
    ''' reachable as MainForm.ApptBook; it is Nothing until assigned.
    ''' </summary>
    Public Shared ApptBook As AppointmentBookView
    ''' <summary>
    ''' The full path includes the HKEY_CURRENT_USER hive name, which is the form
    ''' Microsoft.Win32.Registry.GetValue and SetValue accept, and it stores values per Windows
    ''' user.
    ''' </summary>
    Private Const regKeyMainClientTab As String = "HKEY_CURRENT_USER\Software\symeLin\vellaLix\layouts\MainClientTab"
    ''' <summary>
    ''' Shared and private: one notifier for every MainForm instance, reachable only from inside the
    ''' class.
    ''' </summary>
    Private Shared apptRefreshRequiredNotifier As AppointmentRefreshRequiredNotifier
    ''' <summary>
    ''' A reference to a template editor form; it is Nothing until assigned.
    ''' </summary>
    Private frmActiveEditor As TemplateEditorDX

    ''' <summary>
    ''' A typed LocationsDataSet; it is Nothing until created or assigned.
    ''' </summary>
    Private _locationList As vellaLix.MPBF.LocationsDataSet

    ''' <summary>
    ''' A String field, so it is Nothing rather than an empty string until assigned.
    ''' </summary>
    Private _mysmsBalance As String
    ''' <summary>
    ''' False by default, so no alert form is treated as showing at first.
    ''' </summary>
    Private _alertFormShowing As Boolean


    ''' <summary>
    ''' An Integer result code, 0 until set.
    ''' </summary>
    Private UpdateCheckResult As Integer
    ''' <summary>
    ''' Date fields start at Date.MinValue, so before any assignment each "last" and "next" time
    ''' compares earlier than any real time.
    ''' </summary>
    Private lastApptCheckStartTime As Date
    Private _nextApptCheckStartTime As Date
    ''' <summary>
    ''' Kept apart from the appointment check times above, so full syncs and appointment checks are
    ''' timed separately.
    ''' </summary>
    Private lastFullSyncStartTime As Date
    Private _nextFullSyncStartTime As Date
    ''' <summary>
    ''' A general sync flag, separate from _googleSyncInProgress above.
    ''' </summary>
    Private _SyncInProgress As Boolean

End Class
