' Builds the client screen: the constructor creates numbered consultation, history and client
' custom-field editors, binds each to its data column, and puts them among the layout control's
' hidden items. There they stay out of view until a layout places them. Consultation fields bind
' to ConsultationBindingSource, history fields to ClientHistoryBindingSource1, and custom and
' red-flag fields to ClientBindingSource. The IClient properties let the presenter hand in
' identifiers, the client data set and row, and the occupations list. Setting ClientDataset
' re-applies data members and rebinds the layout editors so they show the new client rather than
' the previous one.
Imports vellaLix.MPBF
Imports DevExpress
Imports DevExpress.XtraEditors
Imports System.IO

Imports System.Text.RegularExpressions
Imports vellaLix.MPBFSQLCE
Imports DevExpress.XtraSpellChecker.Native
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraSpellChecker

Imports vellaLix.MPGCal
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Reporting

Imports vellaLix.MPPresenter
Imports vellaLix.UI.ClientLayoutHelper

Imports DevExpress.XtraScheduler.iCalendar

Imports vellaLix.UI.ApplicationHelper


Partial Public Class ClientView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements MPPresenter.IClient


    ''' <summary>
    ''' Suffix added to item names to form the names of generated check editors, e.g. "CBool2" gives
    ''' "CBool2CheckEdit".
    ''' </summary>
    Private Const STR__CheckEdit As String = "CheckEdit"

#Region "ClientLayout"
    'these numbers must match the numbers in the Client Layout !!!

#End Region
    ''' <summary>
    ''' Per-user folder under the shared user-files path, named by the user's ID, resolved once when
    ''' the control is constructed.
    ''' </summary>
    Private ReadOnly userDir As String = Path.Combine(My.MyApplication.LANNEVEL.UserFiles, My.MyApplication.UserID.ToString())

    Private consultationLoaded As Boolean = False
    ''' <summary>
    ''' Registry key paths, without a hive, under which saved layouts for the referral, medical
    ''' condition, medication, document and contact grids are keyed.
    ''' </summary>
    Private ReadOnly regKeyReferrals1 As String = "Software\symeLin\vellaLix\layouts\ReferralsLayout1"

    Private ReadOnly regKeyMedicalConditionGridLayout As String = "Software\symeLin\vellaLix\layouts\MedicalConditionGridLayout"
    Private ReadOnly regKeyMedicationGridLayout As String = "Software\symeLin\vellaLix\layouts\MedicationGridLayout"

    Private ReadOnly regKeyDocumentGridLayout As String = "Software\symeLin\vellaLix\layouts\DocumentGridLayout"
    Private ReadOnly regKeyContactGridLayout As String = "Software\symeLin\vellaLix\layouts\ContactGridLayout"
    Private _debugStartup As Boolean = False

    ''' <summary>
    ''' Full key path later passed to Registry.GetValue, which only accepts paths that begin with a
    ''' hive name, so STR_REGKEY_USER has to supply one.
    ''' </summary>
    Private ReadOnly SpellCheckerOptionsRegLocation As String = QuadaLia.STR_REGKEY_USER & "\SpellCheckOptions"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' When set, message boxes stamp the time at each numbered startup stage so slow steps can
        ' be found.
        _debugStartup = My.Application._debugStartup
        ''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ''   Consultation Layout 
        ''
        ''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        If Not Me.DesignMode Then
            ' This block runs only outside the designer, so the form designer never builds the
            ' generated editors or reads layout files.
            If _debugStartup Then MsgBox("start: " & Date.Now.ToLongTimeString)
            clientDetailsLayout = GetLayoutFile_ClientLayout(Me.ClientLayout)

            ' Suspends layout recalculation while the many hidden items below are added one by
            ' one.
            Me.ClientLayout.BeginUpdate()


            ' The InsuranceTypeID column stays hidden in both referral grids, whatever the
            ' designer set.
            Me.gvReferral.Columns("InsuranceTypeID").Visible = False
            Me.gvReferral1.Columns("InsuranceTypeID").Visible = False

            ' Registers the custom memo subclass with the spell checker's text-controller and
            ' text-box-finder managers, so it is handled like a standard memo edit; without this
            ' the spell checker would not recognise the generated memo editors.
            DevExpress.XtraSpellChecker.Native.SpellCheckTextControllersManager.Default.RegisterClass(GetType(ClientViewMemoEdit), GetType(DevExpress.XtraSpellChecker.Native.SimpleTextEditTextController))
            DevExpress.XtraSpellChecker.Native.SpellCheckTextBoxBaseFinderManager.Default.RegisterClass(GetType(ClientViewMemoEdit), GetType(DevExpress.XtraSpellChecker.Native.MemoEditTextBoxFinder))

            With Me.ClientLayout

                Dim m_name As String
                Dim rMemoEdit As XtraLayout.LayoutControlItem

                Dim rcontrol As Control
                Dim ccontrol As Control

                ' Builds each consultation memo field; for i = 3 the item is "CText3", its editor
                ' is "CText3" plus the memo-edit suffix, and it binds to the CText3 column.
                For i As Integer = 1 To _consultMemoEditQty
                    m_name = "CText" & i
                    rMemoEdit = New XtraLayout.LayoutControlItem
                    rMemoEdit.Name = m_name

                    ' Hidden items can be dragged in from the customization form and appear only
                    ' when a loaded layout places them.
                    .HiddenItems.AddRange(New XtraLayout.BaseLayoutItem() {rMemoEdit})

                    ccontrol = New ClientViewMemoEdit
                    ccontrol.Name = m_name & STR__MemoEdit
                    ' The data member equals the item name, so the consultation data must offer a
                    ' column with exactly that name; the True argument turns on formatting for the
                    ' bound value.
                    ccontrol.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ConsultationBindingSource, m_name, True))

                    rMemoEdit.Control = ccontrol
                    rMemoEdit.Text = m_name
                    rMemoEdit.CustomizationFormText = m_name
                    ' Consultation editors carry an information-level notice about the last
                    ' appointment's value; the history editors built below get none.
                    Me.DxErrorProvider1.SetError(ccontrol, "Last Appt: Value not Available")
                    Me.DxErrorProvider1.SetErrorType(ccontrol, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information)

                    ' A change to the layout item's caption goes to the shared layout handler, as
                    ' it does for every generated item.
                    AddHandler rMemoEdit.TextChanged, AddressOf ClientLayoutItems_TextChanged

                    AddHandler ccontrol.DoubleClick, AddressOf TextMemoEdit_DoubleClick

                    ' Each memo editor gets the spell-check context menu and can be checked; key
                    ' presses and focus entry go to the shared spelling handlers.
                    Me.SpellChecker1.SetShowSpellCheckMenu(ccontrol, True)
                    Me.SpellChecker1.SetCanCheckText(ccontrol, True)
                    AddHandler ccontrol.KeyDown, AddressOf Me.OnEditorKeyDown
                    AddHandler ccontrol.Enter, AddressOf Me.OnMemoEditEnter
                Next

                ' Same pattern for history memo fields, named "HText1", "HText2" and so on, bound
                ' to the history source instead of the consultation source.
                For i As Integer = 1 To _historyMemoEditQty
                    m_name = "HText" & i
                    rMemoEdit = New XtraLayout.LayoutControlItem
                    rMemoEdit.Name = m_name

                    .HiddenItems.AddRange(New XtraLayout.BaseLayoutItem() {rMemoEdit})

                    rcontrol = New ClientViewMemoEdit
                    rcontrol.Name = m_name & STR__MemoEdit
                    rcontrol.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientHistoryBindingSource1, m_name, True))

                    rMemoEdit.Control = rcontrol
                    rMemoEdit.Text = m_name
                    rMemoEdit.CustomizationFormText = m_name

                    AddHandler rMemoEdit.TextChanged, AddressOf ClientLayoutItems_TextChanged
                    AddHandler rcontrol.DoubleClick, AddressOf TextMemoEdit_DoubleClick

                    Me.SpellChecker1.SetShowSpellCheckMenu(rcontrol, True)
                    Me.SpellChecker1.SetCanCheckText(rcontrol, True)
                    AddHandler rcontrol.KeyDown, AddressOf Me.OnEditorKeyDown
                    AddHandler rcontrol.Enter, AddressOf Me.OnMemoEditEnter
                Next

                Dim rCheckEdit As XtraLayout.LayoutControlItem

                Dim rcontrol1 As XtraEditors.CheckEdit
                Dim ccontrol1 As XtraEditors.CheckEdit


                ' Consultation check boxes "CBool1", "CBool2" and so on, each bound through
                ' EditValue so a database null can reach the editor.
                For i As Integer = 1 To _consultCheckEditQty

                    m_name = "CBool" & i
                    rCheckEdit = New XtraLayout.LayoutControlItem
                    rCheckEdit.Name = m_name

                    .HiddenItems.AddRange(New XtraLayout.BaseLayoutItem() {rCheckEdit})

                    ccontrol1 = New XtraEditors.CheckEdit
                    ccontrol1.Name = m_name & STR__CheckEdit
                    ccontrol1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ConsultationBindingSource, m_name, True))
                    ' Clears the check box's own caption so that only the layout item's label
                    ' names the field.
                    ccontrol1.Text = ""

                    rCheckEdit.Control = ccontrol1
                    rCheckEdit.Text = m_name
                    rCheckEdit.CustomizationFormText = m_name
                    Me.DxErrorProvider1.SetError(ccontrol1, "Last Appt: Value not Available")
                    Me.DxErrorProvider1.SetErrorType(ccontrol1, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information)

                    AddHandler rCheckEdit.TextChanged, AddressOf ClientLayoutItems_TextChanged

                Next

                ' History check boxes follow the consultation pattern but bind to the history
                ' source and carry no information notice.
                For i As Integer = 1 To _historyCheckEditQty

                    m_name = "HBool" & i
                    rCheckEdit = New XtraLayout.LayoutControlItem
                    rCheckEdit.Name = m_name

                    .HiddenItems.AddRange(New XtraLayout.BaseLayoutItem() {rCheckEdit})

                    rcontrol1 = New XtraEditors.CheckEdit
                    rcontrol1.Name = m_name & STR__CheckEdit
                    rcontrol1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientHistoryBindingSource1, m_name, True))
                    rcontrol1.Text = ""

                    rCheckEdit.Control = rcontrol1
                    rCheckEdit.Text = m_name
                    rCheckEdit.CustomizationFormText = m_name

                    AddHandler rCheckEdit.TextChanged, AddressOf ClientLayoutItems_TextChanged

                Next


                Dim rSpinEdit As XtraLayout.LayoutControlItem

                Dim cError1 As Control
                ' Consultation numeric fields "CNumeric1" and onward use spin editors;
                ' double-click goes to the same handler as the memo fields.
                For i As Integer = 1 To _consultSpinEditQty

                    m_name = "CNumeric" & i
                    rSpinEdit = New XtraLayout.LayoutControlItem
                    rSpinEdit.Name = m_name

                    .HiddenItems.AddRange(New XtraLayout.BaseLayoutItem() {rSpinEdit})

                    cError1 = New XtraEditors.SpinEdit
                    cError1.Name = m_name & STR__SpinEdit
                    cError1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ConsultationBindingSource, m_name, True))

                    rSpinEdit.Control = cError1
                    rSpinEdit.Text = m_name
                    rSpinEdit.CustomizationFormText = m_name
                    Me.DxErrorProvider1.SetError(cError1, "Last Appt: Value not Available")
                    Me.DxErrorProvider1.SetErrorType(cError1, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information)

                    AddHandler rSpinEdit.TextChanged, AddressOf ClientLayoutItems_TextChanged
                    AddHandler cError1.DoubleClick, AddressOf TextMemoEdit_DoubleClick

                Next

                ' History numeric fields reuse the rcontrol variable from the history memo loop;
                ' each pass assigns a new spin editor, so earlier items keep their own controls.
                For i As Integer = 1 To _historySpinEditQty

                    m_name = "HNumeric" & i
                    rSpinEdit = New XtraLayout.LayoutControlItem
                    rSpinEdit.Name = m_name

                    .HiddenItems.AddRange(New XtraLayout.BaseLayoutItem() {rSpinEdit})

                    rcontrol = New XtraEditors.SpinEdit
                    rcontrol.Name = m_name & STR__SpinEdit
                    rcontrol.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientHistoryBindingSource1, m_name, True))

                    rSpinEdit.Control = rcontrol
                    rSpinEdit.Text = m_name
                    rSpinEdit.CustomizationFormText = m_name
                    AddHandler rSpinEdit.TextChanged, AddressOf ClientLayoutItems_TextChanged

                    AddHandler rcontrol.DoubleClick, AddressOf TextMemoEdit_DoubleClick

                Next

                Dim rDateEdit As XtraLayout.LayoutControlItem

                Dim rError As Control
                ' Only history has date fields; each is named "HDate" plus its index, its editor
                ' "HDate" plus the index plus "DateEdit".
                For i As Integer = 1 To _historyDateEditQty

                    m_name = "HDate" & i
                    rDateEdit = New XtraLayout.LayoutControlItem
                    rDateEdit.Name = m_name

                    .HiddenItems.AddRange(New XtraLayout.BaseLayoutItem() {rDateEdit})

                    rError = New XtraEditors.DateEdit
                    ' A cleared date is taken as DBNull, so emptying the editor writes a database
                    ' null to the column rather than a minimum date.
                    CType(rError, XtraEditors.DateEdit).Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
                    CType(rError, XtraEditors.DateEdit).Properties.NullDate = System.DBNull.Value

                    rError.Name = m_name & "DateEdit"
                    rError.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientHistoryBindingSource1, m_name, True))

                    rDateEdit.Control = rError
                    rDateEdit.Text = m_name
                    rDateEdit.CustomizationFormText = m_name
                    AddHandler rDateEdit.TextChanged, AddressOf ClientLayoutItems_TextChanged

                    AddHandler rError.DoubleClick, AddressOf TextMemoEdit_DoubleClick


                Next

                Dim rClientMemoEdit As XtraLayout.LayoutControlItem

                Dim ccontrol2 As Control

                ' Exactly two custom client text fields, "ClientCustomText1" and
                ' "ClientCustomText2", bound to the client row; their memo editors get the
                ' "TextEdit" suffix and the same spell-check setup as the consultation memos.
                For i As Integer = 1 To 2
                    m_name = "ClientCustomText" & i
                    rClientMemoEdit = New XtraLayout.LayoutControlItem
                    rClientMemoEdit.Name = m_name

                    .HiddenItems.AddRange(New XtraLayout.BaseLayoutItem() {rClientMemoEdit})

                    ccontrol2 = New ClientViewMemoEdit
                    ccontrol2.Name = m_name & "TextEdit"
                    ccontrol2.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, m_name, True))

                    rClientMemoEdit.Control = ccontrol2
                    rClientMemoEdit.Text = m_name
                    rClientMemoEdit.CustomizationFormText = m_name

                    AddHandler rClientMemoEdit.TextChanged, AddressOf ClientLayoutItems_TextChanged

                    AddHandler ccontrol2.DoubleClick, AddressOf TextMemoEdit_DoubleClick


                    Me.SpellChecker1.SetShowSpellCheckMenu(ccontrol2, True)
                    Me.SpellChecker1.SetCanCheckText(ccontrol2, True)
                    AddHandler ccontrol2.KeyDown, AddressOf Me.OnEditorKeyDown
                    AddHandler ccontrol2.Enter, AddressOf Me.OnMemoEditEnter
                Next


                Dim rClientDateEdit As XtraLayout.LayoutControlItem

                Dim ccontrol3 As Control

                ' Exactly two custom client dates, with the same DBNull handling as the history
                ' dates.
                For i As Integer = 1 To 2
                    m_name = "ClientCustomDate" & i
                    rClientDateEdit = New XtraLayout.LayoutControlItem
                    rClientDateEdit.Name = m_name

                    .HiddenItems.AddRange(New XtraLayout.BaseLayoutItem() {rClientDateEdit})

                    ccontrol3 = New XtraEditors.DateEdit
                    CType(ccontrol3, XtraEditors.DateEdit).Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
                    CType(ccontrol3, XtraEditors.DateEdit).Properties.NullDate = System.DBNull.Value

                    ccontrol3.Name = m_name & "DateEdit"

                    ccontrol3.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, m_name, True))
                    rClientDateEdit.Control = ccontrol3
                    rClientDateEdit.Text = m_name
                    rClientDateEdit.CustomizationFormText = m_name

                    AddHandler rClientDateEdit.TextChanged, AddressOf ClientLayoutItems_TextChanged

                    AddHandler ccontrol3.DoubleClick, AddressOf TextMemoEdit_DoubleClick

                Next

                Dim rClientCheckEdit As XtraLayout.LayoutControlItem

                Dim ccontrol4 As XtraEditors.CheckEdit


                ' Five custom client check boxes, "ClientCustomCheck1" through
                ' "ClientCustomCheck5", bound to the client row.
                For i As Integer = 1 To 5

                    m_name = "ClientCustomCheck" & i
                    rClientCheckEdit = New XtraLayout.LayoutControlItem
                    rClientCheckEdit.Name = m_name

                    .HiddenItems.AddRange(New XtraLayout.BaseLayoutItem() {rClientCheckEdit})

                    ccontrol4 = New XtraEditors.CheckEdit
                    ccontrol4.Name = m_name & STR__CheckEdit
                    ccontrol4.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, m_name, True))
                    ccontrol4.Text = ""

                    rClientCheckEdit.Control = ccontrol4
                    rClientCheckEdit.Text = m_name
                    rClientCheckEdit.CustomizationFormText = m_name

                    AddHandler rClientCheckEdit.TextChanged, AddressOf ClientLayoutItems_TextChanged

                Next

                ' The red-flag check box binds to the client's RedFlag column; its item is
                ' captioned "Red Flag" while its name stays "RedFlag".
                Dim m_RedFlag As String
                m_RedFlag = "RedFlag"
                Dim cRedFlag As XtraLayout.LayoutControlItem
                Dim cControlRedFlag As Control
                cRedFlag = New XtraLayout.LayoutControlItem
                cRedFlag.Name = m_RedFlag

                .HiddenItems.AddRange(New XtraLayout.BaseLayoutItem() {cRedFlag})

                cControlRedFlag = New XtraEditors.CheckEdit
                cControlRedFlag.Name = m_RedFlag & STR__CheckEdit
                cControlRedFlag.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, m_RedFlag, True))
                cControlRedFlag.Text = ""

                cRedFlag.Control = cControlRedFlag
                cRedFlag.Text = "Red Flag"
                cRedFlag.CustomizationFormText = "Red Flag"

                Dim m_RedFlagNote As String
                m_RedFlagNote = "RedFlagNote"
                Dim cRedFlagNote As XtraLayout.LayoutControlItem
                Dim cControlRedFlagNote As Control
                cRedFlagNote = New XtraLayout.LayoutControlItem
                cRedFlagNote.Name = m_RedFlagNote

                .HiddenItems.AddRange(New XtraLayout.BaseLayoutItem() {cRedFlagNote})

                ' The note is a single-line text editor whose control has the same name,
                ' "RedFlagNote", as its layout item.
                cControlRedFlagNote = New XtraEditors.TextEdit
                cControlRedFlagNote.Name = "RedFlagNote"
                cControlRedFlagNote.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.ClientBindingSource, m_RedFlagNote, True))

                cRedFlagNote.Control = cControlRedFlagNote
                cRedFlagNote.Text = "Red Flag Note"
                cRedFlagNote.CustomizationFormText = "Red Flag Note"

            End With

            If _debugStartup Then MsgBox("1: " & Date.Now.ToLongTimeString)

            If _debugStartup Then MsgBox("2: " & Date.Now.ToLongTimeString)

            ' Reception users lose the appointments and history tabs; clearing
            ' ShowInCustomizationForm also keeps them from restoring the tabs through layout
            ' customization.
            If My.MyApplication.AccessLevel = MPPresenter.ApplicationEnums.AccessLevels.Reception Then
                Me.tbpAppointments.Visibility = XtraLayout.Utils.LayoutVisibility.Never
                Me.tbpHistory.Visibility = XtraLayout.Utils.LayoutVisibility.Never
                Me.tbpAppointments.ShowInCustomizationForm = False
                Me.tbpHistory.ShowInCustomizationForm = False
            End If

            If _debugStartup Then MsgBox("3: " & Date.Now.ToLongTimeString)

            With Me
                ' Tab and group captions get their icons, and hot tracking is turned off for the
                ' whole layout.
                .tbpAppointments.CaptionImage = My.Resources.calendar_month_16
                .tbpContactDetails.CaptionImage = My.Resources.user_info_16
                .tbpHistory.CaptionImage = My.Resources.history_16
                .tbpDocuments.CaptionImage = My.Resources.documents_16
                .grpMedicalHistory.CaptionImage = My.Resources.Doctor16
                .ClientLayout.OptionsView.AllowHotTrack = False
            End With

            ' The view always opens on the contact details tab.
            Me.tbcClient.SelectedTabPage = Me.tbpContactDetails

        End If


        ''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ''   Setup Grids for Contact
        ''                   Document
        ''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Me.grdDocuments.AllowDrop = True
        ' Document and contact grids accept drag-and-drop, and several documents can be selected
        ' at once; these settings apply in the designer too, since they sit outside the
        ' design-mode check.
        Me.gvDocuments.OptionsSelection.MultiSelect = True

        Me.grdContacts.AllowDrop = True

        ' A missing value name yields the "False" default, and a missing key makes GetValue return
        ' Nothing, which CBool turns into False; either way check-as-you-type starts off.
        _checkAsYouType = CBool(My.Computer.Registry.GetValue(Me.SpellCheckerOptionsRegLocation, "CheckAsYouType", "False"))

        ' Spelling options load first, then dictionaries, both after the check-as-you-type flag is
        ' known.
        LoadSpellingOptions()
        LoadDictionaries()

        If _debugStartup Then MsgBox("4: " & Date.Now.ToLongTimeString)

    End Sub

#Region "IClient Members"

    ''' <summary>
    ''' AppointmentGUID and ClientGUID only store and return their backing fields, with no binding
    ''' side effects.
    ''' </summary>
    Public Property AppointmentGUID() As System.Guid Implements MPPresenter.IClient.AppointmentGUID
        Get
            Return _appointmentID
        End Get
        Set(ByVal Value As System.Guid)
            _appointmentID = Value
        End Set
    End Property

    Public Property ClientGUID() As System.Guid Implements MPPresenter.IClient.ClientGUID
        Get
            Return Me._clientGUID
        End Get
        Set(ByVal value As System.Guid)
            Me._clientGUID = value
        End Set
    End Property

    ''' <summary>
    ''' Asymmetric: the getter returns the presenter's ClientDetails, not the data set last assigned
    ''' here, and returns Nothing until a presenter exists.
    ''' </summary>
    Public Property ClientDataset() As MPBF.ClientDetailsDataSet Implements MPPresenter.IClient.ClientDataset

        Get
            If presenter Is Nothing Then Return Nothing
            Return Me.presenter.ClientDetails
        End Get
        Set(ByVal value As MPBF.ClientDetailsDataSet)
            ' Suspending around the swap stops bound editors from reading or writing the old
            ' source while the data source changes.
            Me.ClientBindingSource.SuspendBinding()
            Me.ClientBindingSource.DataSource = value
            Me.ClientBindingSource.ResumeBinding()
            ' Mono drops the designer's DataMember when the DataSource is the data set's type, so it is given again.
            Me.ClientBindingSource.DataMember = "Client"
            ' The lists bound through the client's relations lost theirs the same way.
            Me.ClientPhoneBindingSource.DataMember = "Client_Phone"
            ' Each child source is named by a relation from Client, so it lists only the rows of
            ' the current client.
            Me.ClientEmailBindingSource.DataMember = "Client_Email"
            Me.ClientAddressBindingSource.DataMember = "Client_Address"
            Me.ClientReferralBindingSource.DataMember = "Client_Referral"
            Me.ClientSupplementsBindingSource.DataMember = "Client_ClientSupplements"
            ' Mono's ResumeBinding shows no new data: the editors would keep the last client's values and save them over this one.
            Me.ClientBindingSource.ResetBindings(False)
            ' Rebinding happens after the reset so the re-added bindings attach to the new data;
            ' it touches only editors bound to ClientBindingSource, leaving the consultation and
            ' history editors as they were.
            BindLayoutEditors(Me.ClientBindingSource)
        End Set
    End Property


    ''' <summary>
    ''' Under Mono the editors the constructor binds (custom, consultation and history fields) are not joined to their
    ''' source until it holds its data: their bindings are given again then.
    ''' </summary>
    Private Sub BindLayoutEditors(ByVal source As BindingSource)
        ' Only the layout control's direct child controls are visited.
        For Each editor As Control In Me.ClientLayout.Controls
            ' Picks the bindings to this source that no binding manager holds, meaning they are
            ' not yet joined to data; ToList copies them first, because removing from DataBindings
            ' during enumeration would fail.
            For Each editorBinding As Binding In editor.DataBindings.Cast(Of Binding)().Where(Function(b) b.DataSource Is source AndAlso b.BindingManagerBase Is Nothing).ToList()
                ' Removing and adding the same binding makes it attach to the source's current
                ' binding manager.
                editor.DataBindings.Remove(editorBinding)
                editor.DataBindings.Add(editorBinding)
            Next
        Next
    End Sub

    Public Property Client() As ClientDetailsDataSet.ClientRow Implements MPPresenter.IClient.Client

        Get
            ' With no current item the getter returns Nothing whatever row is stored.
            If Me.ClientBindingSource.Current Is Nothing Then Return Nothing
            ' EndEdit commits pending editor input to the current row first, so the caller sees
            ' values still being typed.
            Me.ClientBindingSource.EndEdit()
            Return Me._clientrow

        End Get
        Set(ByVal value As ClientDetailsDataSet.ClientRow)
            ' The row is stored between suspend and resume; resuming makes bound controls read
            ' from the source's current item again.
            Me.ClientBindingSource.SuspendBinding()
            Me._clientrow = value
            Me.ClientBindingSource.ResumeBinding()

        End Set

    End Property

    ''' <summary>
    ''' The value must not be Nothing, since its Occupations table is read at once.
    ''' </summary>
    Public Property OccupationsList() As MPBF.OccupationsDataSet Implements MPPresenter.IClient.OccupationsList
        Get
            Return _occupationsList
        End Get
        Set(ByVal Value As MPBF.OccupationsDataSet)
            _occupationsList = Value
            ' The lookup shows occupation names but stores the occupation GUID in the bound field;
            ' the first column is hidden, the second sorted ascending, and the header row is
            ' hidden.
            With Me.OccupationGUIDLookUpEdit.Properties
                .DataSource = Value.Occupations
                .DisplayMember = Value.Occupations.OccupationColumn.ColumnName
                .ValueMember = Value.Occupations.OccupationGUIDColumn.ColumnName
                .Columns(0).Visible = False
                .Columns(1).SortOrder = ColumnSortOrder.Ascending
                .SortColumnIndex = 0
                .ShowHeader = False
            End With
        End Set
    End Property

#End Region


End Class
