' Declares the state of the appointment book ribbon form: the scheduler control, its appointment
' context-menu items, the notes and incoming-SMS grids, and the presenters behind the
' IAppointmentBook, IAppointmentsReminders and IPractitionerSchedule views it implements. Controls
' and helper components are WithEvents fields, so handlers elsewhere in the class attach through
' Handles clauses and move with any reassignment of the field. Plain fields carry state between
' those handlers, such as a new appointment's start, end, location and practitioner, the last
' fetched time interval, and the practitioner, appointment and location for an email notification.
' Option Compare Binary makes string comparisons with = and < case-sensitive and ordinal
' throughout the file.
Option Explicit On
Option Compare Binary

#Region "Imports region"
Imports vellaLix.MPPresenter
Imports vellaLix.Data
Imports vellaLix.MPBF
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Services
Imports DevExpress.XtraScheduler.Services.Implementation
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports ErikEJ.SqlCe
Imports DevExpress.Xpo
#End Region

Partial Public Class AppointmentBookView
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements IAppointmentBook, IAppointmentsReminders, IPractitionerSchedule

    Friend WithEvents AppointmentsDataSetBindingSource As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' This is one of four check items, along with create invoice, third-party invoice and phone
    ''' reminder. They carry a Checked state that the menu shows, while the other menu items here
    ''' are plain commands.
    ''' </summary>
    Friend WithEvents mnuItmClientHasArrived As DevExpress.Utils.Menu.DXMenuCheckItem
    Friend WithEvents mnuItmGotoClientDetails As DevExpress.Utils.Menu.DXMenuItem
    Friend WithEvents mnuItmShowAllClientAppointments As DevExpress.Utils.Menu.DXMenuItem
    Friend WithEvents mnuItmDailyApptList As DevExpress.Utils.Menu.DXMenuItem
    Friend WithEvents mnuItmEmailDailyApptList As DevExpress.Utils.Menu.DXMenuItem
    Friend WithEvents mnuItmFreeTime As DevExpress.Utils.Menu.DXMenuItem
    Friend WithEvents mnuItmUploadWebCal As DevExpress.Utils.Menu.DXMenuItem
    Friend WithEvents mnuItmCopyAppointment As DevExpress.Utils.Menu.DXMenuItem
    Friend WithEvents mnuItmOpenAppointment As DevExpress.Utils.Menu.DXMenuItem
    Friend WithEvents mnuItmSendClientSMS As DevExpress.Utils.Menu.DXMenuItem
    Friend WithEvents mnuItmSendClientEmail As DevExpress.Utils.Menu.DXMenuItem
    Friend WithEvents mnuItmPrintAppointmentLetter As DevExpress.Utils.Menu.DXMenuItem
    Friend WithEvents mnuItmCreateInvoice As DevExpress.Utils.Menu.DXMenuCheckItem
    Friend WithEvents mnuItmClientTasks As DevExpress.Utils.Menu.DXMenuItem
    Friend WithEvents mnuItmCreate3rdPartyInvoice As DevExpress.Utils.Menu.DXMenuCheckItem
    Friend WithEvents mnuItmSendClientSMSReminder As DevExpress.Utils.Menu.DXMenuItem
    Friend WithEvents mnuItmSendClientEmailReminder As DevExpress.Utils.Menu.DXMenuItem
    Friend WithEvents mnuItmSendClientPhoneReminder As DevExpress.Utils.Menu.DXMenuCheckItem
    Friend WithEvents mnuItmRestoreOccurence As DevExpress.Utils.Menu.DXMenuItem
    Friend WithEvents mnuItmEditSeries As DevExpress.Utils.Menu.DXMenuItem
    Friend WithEvents schAppointments As DevExpress.XtraScheduler.SchedulerControl
    Friend WithEvents mnuExit As DevExpress.XtraBars.BarButtonItem
    Private suspendUpdateCount As Integer

    Friend WithEvents VwAvailableCalendarsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents barchkPractitioner As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents barchkDate As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents grdNotepad As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvNotepad As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NotesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents colNoteGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colUserID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNoteText As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ddNotes As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
    Friend WithEvents colNoteCreated As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIsPublic As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNoteDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnNewNote As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents barchkLimitedHours As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents barchkAllHours As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents barbtnitmWorkHours As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ResourcesCheckedListBoxControl1 As DevExpress.XtraScheduler.UI.ResourcesCheckedListBoxControl
    Friend WithEvents barbtnitmSyncAppts As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents barbtnitmOutlookExport As DevExpress.XtraBars.BarButtonItem

    Private components As System.ComponentModel.IContainer
    Friend WithEvents RepositoryItemRichTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemRichTextEdit
    Friend WithEvents mnuIncomingSMS As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MarkAsCompletedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents repobtnCompleted As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnCompleted As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents gvIncomingSMS As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colTaskGUIDS As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMessageS As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colProcessed As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateCreated As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' RaiseEvent on ShowNotify does nothing while no handler is attached, so raising it needs no
    ''' separate null check.
    ''' </summary>
    Public Event ShowNotify As ShowNotifyEventHandler
    Private _activeView As SchedulerViewType
    Private _exportCount As Integer

    Private _userList As XPCollection(Of Users)
    Private _apptDayPractitionerName As String
    Private _apptDayPrintPractitionerid As Integer
    Private _apptDayPrintSelectedDate As Date
    Private _createdRemotely As Boolean
    Private _initialAppointmentReferralGUID As Guid
    Private _newApptEnd As Date
    Private _newApptLocation As Integer
    Private _newApptPractitioner As Integer
    Private _newApptStart As Date
    Private presenterReminders As AppointmentRemindersPresenter
    Private presenterPractitionerSchedule As PractitionerSchedulePresenter
    Private _showApptNotesInApptBook As Boolean
    Private _showClientPhonesInApptBook As Boolean
    Private _showOutstandingBalance As Boolean
    Protected presenter As AppointmentBookPresenter
    Private openRecurrenceForm As Boolean
    Private _aptSelected As Appointment
    Private _statesvc As ISchedulerStateService
    Private _apptBookCount As Integer
    'The indexes of the images corresponding to the appointment statuses.
    Const SMSIndex As Integer = 0
    Const SMSSentIndex As Integer = 1
    Const EmailIndex As Integer = 2
    Const EmailSentIndex As Integer = 3
    Const LetterIndex As Integer = 4
    Const LetterSentIndex As Integer = 5
    ''' <summary>
    ''' The indexes jump from 5 to 7 and from 8 to 17, so positions 6 and 9 through 16 have no name
    ''' here. A new constant must take the image's real position in the image list, not the next
    ''' number in the sequence.
    ''' </summary>
    Const PhoneIndex As Integer = 7
    Const PhoneSentIndex As Integer = 8
    Const RedFlagIndex As Integer = 17
    Const OutstandingBalanceIndex As Integer = 18
    Const OutstandingBalancePaidIndex As Integer = 19

    ''' <summary>
    ''' Being Object, this can hold Nothing or a boxed value, unlike the Guid and Integer fields
    ''' near it, which always hold a value. Code reading it as a Guid or Integer needs a conversion
    ''' and must allow for Nothing.
    ''' </summary>
    Private _appointmentReferralGUID As Object
    Private _practitionerID As Object
    Private ReloadInProgress As Boolean
    Private RemindersUpdated As String
    Private _originalPractitioner As Integer
    Private _appointmentGUID As Guid
    Private _clientGUID As Guid
    Private _ClientFirstLastName As String
    Private _practitioners As vwAvailableCalendarsDataSet
    Private _SuspendNotesUpdate As Boolean

    Private _locationList As LocationsDataSet
    Private _appointment As AppointmentsDataSet.AppointmentsRow

    Private apptList As AppointmentBaseCollection
    ''' <summary>
    ''' This starts as Nothing and stays so until first assigned, so any comparison against the
    ''' previous fetch interval must handle Nothing.
    ''' </summary>
    Private _lastFetchedInterval As TimeInterval

    Private tmpClientGUIDToFind As Guid
    Private tmpAppointmentDate As Date
    Private _smsHelper As ISMSHelper
    Private _waitingList As XPCollection(Of WaitingList)
    Private _scheduleList As XPCollection(Of Data.PractitionerSchedule)
    ''' <summary>
    ''' The flag starts False. The Date fields _newApptStart and _newApptEnd default to
    ''' Date.MinValue, not Nothing, so they cannot show on their own whether they were ever set.
    ''' </summary>
    Private _newApptTimesAreKnown As Boolean
    Private HideCancelled As Boolean
    ''' <summary>
    ''' This is a second field of the same collection type as apptList, but separate from it.
    ''' Assigning or filling one leaves the other unchanged, and each is Nothing until assigned.
    ''' </summary>
    Private appts As AppointmentBaseCollection
    ''' <summary>
    ''' Dim at class level is Private. Because the field is WithEvents, assigning a new form
    ''' instance unhooks the handlers from the previous instance and hooks them to the new one.
    ''' </summary>
    Dim WithEvents ApptReminderFrm As AppointmentRemindersView
    ''' <summary>
    ''' The worker's DoWork handler runs on a thread-pool thread. ProgressChanged and
    ''' RunWorkerCompleted are raised on the thread that started it, so form controls should be
    ''' touched only from those two handlers.
    ''' </summary>
    Private WithEvents _bgwSendEmailNotification As System.ComponentModel.BackgroundWorker
    Private IsEmailNotificationSuccessfullySent As String
    Private TypeOfAppointmentChange As AppointmentBookPresenter.AppointmentChangeType
    Private WithEvents SendEmailNotifyPopup As NotifyIcon
    ''' <summary>
    ''' These four fields live at form level, so the values they hold outlive the method that sets
    ''' them and can be read by a later handler in the form.
    ''' </summary>
    Private Notification_Practitioner As Users
    Private Notification_Appointment As DevExpress.XtraScheduler.Appointment
    Private Notification_Location As Data.Locations
    Private Notification_IsAppoinmentCancelled As Boolean
    Private WithEvents SendEmailAlertControl As DevExpress.XtraBars.Alerter.AlertControl

    ''' <summary>
    ''' Dim at class level is Private. The array is Nothing until assigned, so reading Length or an
    ''' element before then throws.
    ''' </summary>
    Dim resultList As String()

    Private lastColumn As DevExpress.XtraGrid.Columns.GridColumn
    Dim ttInfo As DevExpress.Utils.ToolTipControlInfo
    ''' <summary>
    ''' The field defaults to 0, which in a DevExpress grid is the handle of the first data row, not
    ''' an empty marker. Invalid handles are negative.
    ''' </summary>
    Private incomingSMSRowHandle As Integer
End Class
