#Region " Imports "
Imports DevExpress.Xpo
Imports vellaLix.MPPresenter
Imports vellaLix.MPBF
Imports vellaLix.MPBFSQL
Imports vellaLix.MPSync
Imports vellaLix.DeKlaritLibrary.VellaLix.DeKlaritLibrary
Imports System.Drawing.Printing
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab
Imports DevExpress.XtraNavBar
Imports vellaLix.VellaLix.DeKlaritLibrary.VellaLix.DeKlaritLibrary
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraReports.Parameters
Imports vellaLix.UI.TasksAndResources
Imports vellaLix.UI.PracticeManager
Imports vellaLix.Data

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ClientView
    Inherits XtraUserControl
    Implements IClient

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnPrintAllContacts_EmptySpace As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents colPrintDoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnPrintDoc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnPrintAllDocs As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPrintAllDocs_EmptySpace As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents btnPrintAllDocs_LayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colDelete As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnDeleteDoc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colDeletePhoneEmail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnDeletePhoneEmail As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents btnRefreshDocs As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddDescriptionEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents grdTasks As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvTasks As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tbpTasks As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lciGridTasks As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colTaskGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientGUIDTask As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTaskTemplateGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateDue As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCompleted As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMessage As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repoTaskTemplateLUE As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colDateCompleted As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colUsers As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repoUsersCCBE As DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
    Friend WithEvents colDeleteTask As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repoDeleteBE As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colViewResource As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repoViewBE As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents repoDisabledViewBE As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents repoDisabledDeleteBE As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colFileAttachment As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grdConsultationType As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gvConsultationItems As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colAccountName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colItemGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colItemCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colItemDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDefaultConsultationDuration As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAccountColour As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PreferredConsultationTypeLayout As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtAppointmentsThisYear As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lciAppointmentsThisYear As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddMedicalConditions1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ddSupplements1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents ImagesRedNumeric As DevExpress.Utils.ImageCollection
    ''' <summary>
    ''' Separate field from _clientTasks. A change made through one collection is seen through the
    ''' other only if both refer to the same instance.
    ''' </summary>
    Friend WithEvents xpcTasks As DevExpress.Xpo.XPCollection
    Friend WithEvents repoLnkAttachment As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents colCreatedBy As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDateCreated As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lueReferredBy As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lciReferredBy As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbpBodyChart As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ReferrerID1LookupEdit As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents ReferrerID1GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colReferrerGUIDX As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReferrerFullNameX As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReferrerLastFirstNameX As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colProviderIDX As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReferrerOrganisationX As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReferrerInactiveX As DevExpress.XtraGrid.Columns.GridColumn

#Region " Declarations "

    ''' <summary>
    ''' Declared Friend, so any class in this assembly can change it directly without this control
    ''' being told.
    ''' </summary>
    Friend _checkAsYouType As Boolean
    ''' <summary>
    ''' Typed XPO collections belong to the Session that created them. Objects taken from one must
    ''' be saved through that same session. Assigning them to a reference property of an object from
    ''' another session makes XPO throw SessionMixingException.
    ''' </summary>
    Dim _clientMedicalConditions As XPCollection(Of ClientMedicalConditions)
    Dim _clientMedications As XPCollection(Of ClientMedications)
    Dim _clientTasks As XPCollection(Of Data.Task)
    Dim _titleList As XPCollection(Of Titles)
    ''' <summary>
    ''' A class-level Dim is Private. IDbCommand extends IDisposable, so whoever creates the command
    ''' owns it and should dispose it when finished.
    ''' </summary>
    Dim cmd As IDbCommand

    ''' <summary>
    ''' These are compile-time constants, so each use is replaced by the literal value when this
    ''' assembly is built. The consult and history pairs are independent values, and changing one
    ''' leaves its partner as it is.
    ''' </summary>
    Private Const _consultMemoEditQty As Integer = 65
    Private Const _historyMemoEditQty As Integer = 80
    Private Const _consultCheckEditQty As Integer = 140
    Private Const _historyCheckEditQty As Integer = 115
    Private Const _consultSpinEditQty As Integer = 70
    Private Const _historySpinEditQty As Integer = 90
    Private Const _historyDateEditQty As Integer = 40
    Private Const _clientTextEditQty As Integer = 2
    Private Const _clientCheckEditQty As Integer = 5
    Private Const _clientDateEditQty As Integer = 2

#End Region


#Region " Presenter nd local Variable declarations "

#Region " Private Variable Declarations"
    ''' <summary>
    ''' This holds a Client Photo
    ''' </summary>
    ''' <remarks>This Image objects will be used to temporarily store and retrieve the client image from the dataset</remarks>
    Private _clientImg As Image

    ''' <summary>
    ''' This variable stores the date that the Client Screen 
    ''' was locked.
    ''' </summary>
    ''' <remarks>This variable will be the name of the lock generated when
    ''' the  screen was locked.  This value only has content if the item is
    ''' locked, not if the Screen is locked</remarks>
    Private LockedAtDateTime As Date

    ''' <summary>
    ''' This variable stores the id of the user who locked the Client Screen
    ''' </summary>
    ''' <remarks>This variable will be the aud_userid of the lock generated when
    ''' the  screen was locked.  This value only has content if the item is
    ''' locked, not if the Screen is locked</remarks>
    Private LockedByUserID As Integer

    ''' <summary>
    ''' This variable stores the Name (first name) of the user who 
    ''' locked the Client Screen
    ''' </summary>
    ''' <remarks>This variable will be the aud_userid of the lock generated when
    ''' the  screen was locked.  This value only has content if the item is
    ''' locked, not if the Screen is locked</remarks>
    Private LockedByUsername As String


    ''' <summary>
    ''' This variable stores the Client name that was 
    ''' locked the Client Screen
    ''' </summary>
    ''' <remarks>This variable will be the Client's name locked in this screen.
    ''' This variable only has content if the item is
    ''' locked, not if the Screen is locked</remarks>
    Private LockedClientName As String


#End Region

    ''' <summary>
    ''' Instance of Client Presenter 
    ''' </summary>
    Friend WithEvents presenter As ClientPresenter

#End Region


    ''' <summary>
    ''' A Boolean field starts False and cannot hold Nothing, so there is no separate unknown state.
    ''' </summary>
    Private RemindersHaveChanged As Boolean

    ''' <summary>
    ''' The same ReadOnly rule as userDir applies.
    ''' </summary>
    Private ReadOnly clientDetailsLayout As String

    ''' <summary>
    ''' Nothing until assigned, so member access before that throws NullReferenceException.
    ''' </summary>
    Private thisClient As Data.Client


    Private _layoutversion As String



    ''' <summary>
    ''' Nothing until assigned. Code here can use only the members that DORRATRO.ControlBase exposes,
    ''' whatever derived instance is stored.
    ''' </summary>
    Private PracticeSpecificControls As DORRATRO.ControlBase
#Region "Body Chart"
    Private BodyChart As BodyChart

#End Region

#Region " Events "

#Region "Register and Deregister events with EventMapper"
#Region "Register and Deregister events with Shell"
    ''' <summary>
    ''' Handlers run synchronously, in the order they were added, on the thread that raises the
    ''' event. RaiseEvent does nothing when there are no subscribers. This control holds a reference
    ''' to every subscriber until RemoveHandler is called, so a subscriber stays reachable for as
    ''' long as this control is.
    ''' </summary>
    Public Event ClientSaveSuccessful As ClientSaveSuccessfulEventHandler

    ''' <summary>
    ''' The same delivery and lifetime rules as ClientSaveSuccessful apply here.
    ''' </summary>
    Public Event RefreshAllContacts As RefreshAllContactsEventHandler
    Public Delegate Sub ClientSaveSuccessfulEventHandler()
    Public Delegate Sub RefreshAllContactsEventHandler()

#End Region

#End Region


#End Region

#Region " Declarations "


    ''' <summary>
    ''' Guid is a value type, so this field holds Guid.Empty until it is assigned and can never be
    ''' Nothing. Assigning Nothing also stores Guid.Empty, so compare against Guid.Empty to test for
    ''' an unset value.
    ''' </summary>
    Private _appointmentID As Guid
    Private _occupationsList As OccupationsDataSet
    ''' <summary>
    ''' As with _appointmentID, this is Guid.Empty until it is set and cannot be Nothing.
    ''' </summary>
    Private _clientGUID As Guid

    ''' <summary>
    ''' A typed DataSet row. Reading a typed column property whose value is DBNull throws
    ''' StrongTypingException, so test the matching Is...Null method first. Reading any column after
    ''' the row has been deleted throws DeletedRowInaccessibleException, so check RowState before
    ''' use.
    ''' </summary>
    Private _clientrow As MPBF.ClientDetailsDataSet.ClientRow
    Private dpConsultationItems As dpConsultationItemsDataSet

    ''' <summary>
    ''' The same session rule as the other XPO collections applies: its objects must be saved
    ''' through the session that loaded them.
    ''' </summary>
    Private _ClientAppointments_Past As XPCollection(Of Appointments)

    ''' <summary>
    ''' Each lookup list is its own DataSet field and is Nothing until it is filled. DataSet writes
    ''' are not thread-safe, and bound controls get change events on the thread that makes the
    ''' change, so change these on the UI thread.
    ''' </summary>
    Private _healthFundList As HealthFundDataSet
    Private _maritalStatusList As MaritalStatusDataSet
    Private _ethnicityList As EthnicityDataSet
    Private _paymentTypeList As PaymentTypesDataSet
    Private _postcodeList As PostcodeDataSet
    Private _insuranceTypeList As InsuranceTypeDataSet
    Private _benefitTypeList As BenefitTypeDataSet
    Private _referralReasonList As ReferralReasonDataSet
    Private _medicalConditionList As MedicalConditionsDataSet
    Private _supplementList As SupplementsDataSet
    Private _mostPreviousConsult As ConsultationDataSet
    ''' <summary>
    ''' Both fields have the same type. They hold the same data only if they are assigned the same
    ''' instance.
    ''' </summary>
    Private ContactsPhoneDataset As ContactsDataSet
    Private ContactsDocDataset As ContactsDataSet

    Private _medicationsList As MedicationsDataSet


#Region "SpellChecker"
#End Region

    Private _practitionerList As XPCollection(Of Users)
    Private _taskTemplateList As XPCollection(Of Data.TaskTemplate)

#End Region


End Class
