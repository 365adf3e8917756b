' Commits pending client edits and binds the view's lookup lists and past appointments for the
' presenter. EndClientEdit pushes edits from the grid editors, grid navigators, the focused bound
' box and the binding sources in a fixed order. Before each step it records a step code, so that a
' failure can be named in the error message. The list properties implement MPPresenter.IClient:
' each binds a dataset or XPCollection to a lookup editor's DataSource, DisplayMember and
' ValueMember, and the read-write ones also keep the value in a backing field. Picking a past
' appointment saves the client, stores its GUID and calls LoadAppointment, which asks the
' presenter to load it and enables or disables the consultation tab pages.
Option Strict On

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports vellaLix.Utils
Imports vellaLix.Data
Imports vellaLix.UI.UI.Controls
Imports DevExpress.Data.Filtering
Imports MPSync.MPSync
Imports DevExpress.XtraVerticalGrid
Imports vellaLix.MPBF
Imports vellaLix.MPGGoogle
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts
Imports vellaLix.Billing
Imports vellaLix.Core

Partial Public Class ClientView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements MPPresenter.IClient

#Region "Private Methods"

#Region "Data Entry Completion"

    ''' <summary>
    ''' Runs only when RemindersHaveChanged is set. The presenter applies the new reminder
    ''' preferences and returns the affected names as one string, and an empty string means there is
    ''' nothing to report.
    ''' </summary>
    Private Sub UpdateFutureReminders()
        If RemindersHaveChanged Then
            Dim sNames As String = presenter.UpdateReminders()
            ' RemindersHaveChanged is cleared only inside this branch. When UpdateReminders
            ' returns an empty string the flag stays set, so the next call asks the presenter
            ' again.
            If sNames.Length > 0 Then
                '1.31.1 - Added Screen update to prevent freeze
                MainForm.HideNewWaitDialog()

                ' The message shows the client's full name and then the names the presenter
                ' returned, each block preceded by a blank line.
                XtraMessageBox.Show("Appointments updated with new reminder preferences" & vbCrLf & vbCrLf & ClientFullName & vbCrLf & sNames, "Appointments Updated", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Dim frm As Form
                ' Walks the MDI children of the main form, found among the open forms by name.
                ' Each child named AppointmentBookView causes
                ' MainForm.ApptBook.ManualUpdateAppointments(False) to run, so an open appointment
                ' book is refreshed after the reminder change.
                For Each frm In CType(My.Application.OpenForms("MainForm"), MainForm).MdiChildren
                    If frm.Name = "AppointmentBookView" Then
                        MainForm.ApptBook.ManualUpdateAppointments(False)
                    End If
                Next

                RemindersHaveChanged = False
            End If
        End If
    End Sub

#End Region

#Region "Synchronisation"

    ''' <summary>
    ''' Passes ScopeGroup.Clients to the open main form's SyncGroup, so only the client scope is
    ''' synchronised from here.
    ''' </summary>
    Private Sub SyncClients()

        'Do a client only sync
        CType(My.Application.OpenForms("MainForm"), MainForm).SyncGroup(ScopeGroup.Clients)

    End Sub

#End Region

#Region "Validation"

    ''' <summary>
    ''' Commits every pending edit on the client screen and returns a step code. The code is 121
    ''' when all steps finish; otherwise it is the code of the step that threw, after an error box
    ''' and a bug report. Each code is assigned just before its step, so the Catch can name that
    ''' step. For example, a throw from gvPhone.PostEditor leaves 100, which is shown as Phone
    ''' Number.
    ''' </summary>
    Private Function EndClientEdit() As Integer
        ' 99 marks the first step, posting the email grid's active editor.
        Dim iRetval As Integer = 99

        Try
            'email
            gvEmail.PostEditor()

            iRetval = 100
            'phone
            gvPhone.PostEditor()

            iRetval = 101
            'address
            gvAddress.PostEditor()

            iRetval = 102
            'referral
            gvReferral.PostEditor()

            iRetval = 103
            'medical condition
            gvClientMedicalConditions.PostEditor()

            iRetval = 104
            'medication
            gvMedication.PostEditor()

            iRetval = 105
            'supplement
            gvClientSupplements.PostEditor()

            ' Task posting is tagged 120, ahead of the navigator steps 106 to 109, so a failure
            ' here is reported as Tasks and not as a grid.
            iRetval = 120
            gvTasks.PostEditor()

            iRetval = 106
            ' The editors were posted above, which moves each cell editor's value into its row.
            ' Clicking the navigator's EndEdit button then ends the edit of that row so it reaches
            ' the grid's data source.
            grdEmail.EmbeddedNavigator.Buttons.DoClick(grdEmail.EmbeddedNavigator.Buttons.EndEdit)

            iRetval = 107
            grdAddress.EmbeddedNavigator.Buttons.DoClick(grdAddress.EmbeddedNavigator.Buttons.EndEdit)

            iRetval = 108
            grdPhone.EmbeddedNavigator.Buttons.DoClick(grdPhone.EmbeddedNavigator.Buttons.EndEdit)

            iRetval = 109
            grdReferral.EmbeddedNavigator.Buttons.DoClick(grdReferral.EmbeddedNavigator.Buttons.EndEdit)

            iRetval = 110
            ' Under Mono a ribbon click leaves the cursor in the box being typed in, whose value has not
            ' reached its row yet: that box's bindings write it first (the view's active box, when its window
            ' has not the keyboard).
            Dim editor As Control = Me
            ' Starts at this control and, on each pass, descends to the first child that has
            ' focus, is ActiveControl or contains it, then writes every binding of that child. The
            ' loop stops at the first level with no such child, so each control on the focus path,
            ' down to the innermost box, pushes its value.
            Do
                editor = editor.Controls.Cast(Of Control)().FirstOrDefault(Function(c) c.ContainsFocus OrElse c Is ActiveControl OrElse c.Contains(ActiveControl))
                If editor Is Nothing Then Exit Do
                For Each editorBinding As Binding In editor.DataBindings
                    editorBinding.WriteValue()
                Next
            Loop
            ' Runs after the bindings are written, so the client row already holds the typed value
            ' when it is committed. A failure here or in the loop above is reported as Client,
            ' code 110.
            ClientBindingSource.EndEdit()

            iRetval = 111
            ClientEmailBindingSource.EndEdit()

            iRetval = 112
            ClientPhoneBindingSource.EndEdit()

            iRetval = 113
            ClientAddressBindingSource.EndEdit()

            iRetval = 114
            ClientReferralBindingSource.EndEdit()

            'supplements
            iRetval = _historyCheckEditQty
            ClientSupplementsBindingSource.EndEdit()

            'consultation
            iRetval = 116
            ' Consultation and visit sources are committed last among the binding sources, after
            ' the client and its child lists.
            ConsultationBindingSource.EndEdit()

            'visit
            iRetval = 117
            ClientHistoryBindingSource1.EndEdit()

            'tasks
            iRetval = 120
            ' The tasks navigator reuses code 120, so a failure here and one in gvTasks.PostEditor
            ' show the same Tasks label.
            grdTasks.EmbeddedNavigator.Buttons.DoClick(grdTasks.EmbeddedNavigator.Buttons.EndEdit)

            ' 121 is reached only when every step above completed, and the Catch has no label for
            ' it.
            iRetval = 121


        Catch ex As Exception
            Dim sMsg As String = ""

            ' Each code maps to the section whose step was running when the exception was raised.
            ' Code 110 covers both the focused-box binding writes and the client binding source.
            Select Case iRetval
                Case 99
                    sMsg = "Email Address"
                Case 100
                    sMsg = "Phone Number"
                Case 101
                    sMsg = "Address"
                Case 102
                    sMsg = "Referral"
                Case 103
                    sMsg = "Client Medical Conditions"
                Case 104
                    sMsg = "Client Medications"
                Case 105
                    sMsg = "Client Supplement"
                Case 106
                    sMsg = "Email Grid"
                Case 107
                    sMsg = "Address Grid"
                Case 108
                    sMsg = "Phone Grid"
                Case 109
                    sMsg = "Referral Grid"
                Case 110
                    sMsg = "Client"
                Case 111
                    sMsg = "Client Email"
                Case 112
                    sMsg = "Client Phone"
                Case 113
                    sMsg = "Client Address"
                Case 114
                    sMsg = "Client Referral"
                Case 115
                    sMsg = "Client Supplement"
                Case 116
                    sMsg = "Consultation"
                Case 117
                    sMsg = "Client History"
                Case 120
                    sMsg = "Tasks"
            End Select

            XtraMessageBox.Show(String.Format("Error posting {0} data - please check that all fields are completed before saving", sMsg), "Save data error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Reports the step code with the exception message. iRetval still holds that step's
            ' code when it is returned below, so a failed save returns a value other than 121.
            HandledExceptionManager.ReportBug("EndClientEdit: retval=" & iRetval & vbNewLine & ex.Message, True)
        End Try

        Return iRetval
    End Function

#End Region

#End Region

#Region "Public Methods"

#Region "Deleting"

    ''' <summary>
    ''' Deletes the loaded client after two checks: the client must have no general ledger record,
    ''' and the user must confirm. Returns True only once presenter.DeleteClient has been called. An
    ''' empty ClientGUID, existing ledger rows or a No answer each return False without touching the
    ''' data.
    ''' </summary>
    Public Function DeleteClient() As Boolean Implements MPPresenter.IClient.DeleteClient
        If ClientGUID = Guid.Empty Then Return False

        Dim GeneralLedgerDA As IGeneralLedgerDataAdapter = DataAdapterFactory.GetGeneralLedgerDataAdapter()
        ' Any count above zero blocks the delete, so a single invoice or payment is enough to keep
        ' the client.
        If GeneralLedgerDA.GetRecordCountByClientGUID(ClientGUID) > 0 Then
            XtraMessageBox.Show("Sorry - you cannot delete a Client who has a financial history (Invoices or Payments)", "Unable to delete this Client", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Dim drResult As DialogResult = XtraMessageBox.Show("This action will delete all reference to the Client from your Database." & vbNewLine & "Do you wish to continue?", "Confirm Client Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

        If drResult = Windows.Forms.DialogResult.Yes Then
            presenter.DeleteClient()
            Return True
        End If

        Return False
    End Function

#End Region

#Region "Populate Datasources and Lists"

    Public WriteOnly Property AddressTypeList() As AddressTypeDataSet Implements MPPresenter.IClient.AddressTypeList
        Set(ByVal value As AddressTypeDataSet)
            ' Shows the AddressType text and stores the AddressTypeGUID in the edited row; the
            ' header row of the popup is hidden.
            With ddAddressType
                .DataSource = value.AddressType
                .DisplayMember = value.AddressType.AddressTypeColumn.ColumnName
                .ValueMember = value.AddressType.AddressTypeGUIDColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property

    Public WriteOnly Property ContactTypesList() As ContactTypesDataSet Implements MPPresenter.IClient.ContactTypesList
        Set(ByVal value As ContactTypesDataSet)
            ' Same pattern as the address types: the ContactType text is shown and ContactTypeID
            ' is stored.
            With ddContactType
                .DataSource = value.ContactTypes
                .DisplayMember = value.ContactTypes.ContactTypeColumn.ColumnName
                .ValueMember = value.ContactTypes.ContactTypeIDColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property

    Public WriteOnly Property ThirdPartyList() As dpThirdPartyBillersDataSet Implements MPPresenter.IClient.ThirdPartyList
        Set(ByVal value As dpThirdPartyBillersDataSet)
            ' Offers clients as third-party billers. The lookup shows ClientFirstLastName and
            ' stores the chosen client's ClientGUID, and its header setting is left unchanged.
            With ThirdPartyBillLookupEdit.Properties
                .DataSource = value.Client
                .DisplayMember = value.Client.ClientFirstLastNameColumn.ColumnName
                .ValueMember = value.Client.ClientGUIDColumn.ColumnName
            End With
        End Set
    End Property

    Public WriteOnly Property CancellationQty() As String Implements MPPresenter.IClient.CancellationQty
        Set(ByVal value As String)
            ' Puts the text straight into txtCancelledQty. Nothing is stored here, which is why
            ' the property has no getter.
            txtCancelledQty.EditValue = value
        End Set
    End Property

    Public ReadOnly Property AllPractitionersCanViewAllClientDetails() As Boolean Implements MPPresenter.IClient.AllPractitionersCanViewAllClientDetails
        Get
            ' The option the options screen saves; without an option row it counts as True there too.
            Dim value As String = MPLicense.Config.getDBOptionValue("AllPractitionersCanViewAllClients")
            ' Read from the database options on every access. A missing or empty option counts as
            ' True; otherwise only the exact text True passes. So True gives True, while true or
            ' False give False.
            Return String.IsNullOrEmpty(value) OrElse value = "True"
        End Get
    End Property

    Public Property ClientMedications() As DevExpress.Xpo.XPCollection(Of ClientMedications) Implements MPPresenter.IClient.ClientMedications
        Get
            ' The setter keeps the collection for this getter and rebinds the medications grid to
            ' it, so the grid shows the collection last assigned.
            Return _clientMedications
        End Get
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of ClientMedications))
            _clientMedications = value
            ClientMedicationsGridControl.DataSource = value
        End Set
    End Property

    Public Property ClientMedicalConditions() As DevExpress.Xpo.XPCollection(Of ClientMedicalConditions) Implements MPPresenter.IClient.ClientMedicalConditions
        Get
            Return _clientMedicalConditions
        End Get
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of ClientMedicalConditions))
            _clientMedicalConditions = value
            ' Same as the medications: the backing field and ClientMedicalConditionsGridControl
            ' always receive the same collection.
            ClientMedicalConditionsGridControl.DataSource = value
        End Set
    End Property

    Public Property ClientTasks() As DevExpress.Xpo.XPCollection(Of Data.Task) Implements MPPresenter.IClient.ClientTasks
        Get
            Return _clientTasks
        End Get
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of Data.Task))
            _clientTasks = value
            ' The task grid is bound to the same collection the getter returns, so edits posted in
            ' EndClientEdit land in that collection.
            grdTasks.DataSource = value
        End Set
    End Property

    Public WriteOnly Property PractitionersLookUpList() As DevExpress.Xpo.XPCollection(Of Data.Users) Implements MPPresenter.IClient.PractitionersLookUpList
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of Data.Users))
            ' Fills the repository editor used in grid cells. UserID is stored and
            ' UserFirstLastName shown, given as property-name strings that must match the Users
            ' class.
            With repoUsersCCBE
                .DataSource = value
                .ValueMember = "UserID"
                .DisplayMember = "UserFirstLastName"
            End With
        End Set
    End Property

    Public WriteOnly Property TaskTemplateLookUpList() As DevExpress.Xpo.XPCollection(Of Data.TaskTemplate) Implements MPPresenter.IClient.TaskTemplateLookUpList
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of Data.TaskTemplate))
            ' Task template cells store TaskTemplateGUID and show Name, given as property-name
            ' strings.
            With repoTaskTemplateLUE
                .DataSource = value
                .ValueMember = "TaskTemplateGUID"
                .DisplayMember = "Name"
            End With
        End Set
    End Property

#End Region

#Region "Save Grid Layouts"

    ''' <summary>
    ''' Writes the layouts of five grids to their own registry keys, for example the medication grid
    ''' to regKeyMedicationGridLayout.
    ''' </summary>
    Public Sub SaveGridLayout()
        gvReferral1.SaveLayoutToRegistry(regKeyReferrals1)

        gvMedication.SaveLayoutToRegistry(regKeyMedicationGridLayout)
        gvClientMedicalConditions.SaveLayoutToRegistry(regKeyMedicalConditionGridLayout)

        gvDocuments.SaveLayoutToRegistry(regKeyDocumentGridLayout)
        gvContacts.SaveLayoutToRegistry(regKeyContactGridLayout)
    End Sub

#End Region


#Region "Appointments collection"

    ''' <summary>
    ''' Get or set the collection of Client Appts in the past only
    ''' </summary>
    ''' <value>XPcollection of Appointments</value>
    ''' <returns>XPcollection of Appointments</returns>
    ''' <remarks></remarks>
    ''' <version>1.32.1 Added</version>
    Public Property ClientAppointments_Past() As DevExpress.Xpo.XPCollection(Of Data.Appointments) Implements MPPresenter.IClient.ClientAppointments_Past
        Get
            Return _ClientAppointments_Past
        End Get
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of Data.Appointments))
            'Assign the inputted value to the gridlookupedit
            'set the look of the grid for the ddl
            AppointmentLookUpEdit.Properties.AllowNullInput = DefaultBoolean.False
            ' The edit value becomes the appointment GUID, which the EditValueChanged handler
            ' below converts to Guid. The closed box shows AppointmentStartTime, while the popup
            ' shows the formatted columns.
            AppointmentLookUpEdit.Properties.ValueMember = "AppointmentGUID"
            AppointmentLookUpEdit.Properties.DisplayMember = "AppointmentStartTime"
            AppointmentLookUpEdit.Properties.PopupFormSize = New Size(500, 220)

            ' A grid view is created only when the lookup has none. An existing view is kept and
            ' only its columns are replaced.
            If Object.Equals(AppointmentLookUpEdit.Properties.View, Nothing) Then
                AppointmentLookUpEdit.Properties.View = New GridView()
            End If

            ' New columns are built on every set and the old ones are cleared first, so assigning
            ' the list twice does not duplicate columns. The popup shows date, time and
            ' consultation type in that order, through VisibleIndex 1 to 3.
            Dim gdColApptDate As GridColumn = New GridColumn()
            Dim gdColApptTime As GridColumn = New GridColumn()
            Dim gdColConType As GridColumn = New GridColumn()

            gdColApptDate.FieldName = "DateFormat"
            gdColApptDate.AppearanceCell.TextOptions.HAlignment = HorzAlignment.Center
            gdColApptDate.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
            gdColApptDate.Caption = "Date"
            gdColApptDate.VisibleIndex = 1
            gdColApptDate.Width = 100

            gdColApptTime.FieldName = "TimeFormat"
            gdColApptTime.AppearanceCell.TextOptions.HAlignment = HorzAlignment.Center
            gdColApptTime.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
            gdColApptTime.Caption = "Time"
            gdColApptTime.VisibleIndex = 2
            gdColApptTime.Width = 60

            gdColConType.FieldName = "ConsultationType"
            gdColConType.VisibleIndex = 3
            gdColConType.Width = 100

            ' TryCast yields Nothing if the view is not a GridView. The check above creates a
            ' GridView, so these calls rely on the view being one.
            TryCast(AppointmentLookUpEdit.Properties.View, GridView).Columns.Clear()
            TryCast(AppointmentLookUpEdit.Properties.View, GridView).Columns.Add(gdColApptDate)
            TryCast(AppointmentLookUpEdit.Properties.View, GridView).Columns.Add(gdColApptTime)
            TryCast(AppointmentLookUpEdit.Properties.View, GridView).Columns.Add(gdColConType)

            AppointmentLookUpEdit.Properties.View.FocusRectStyle = DrawFocusRectStyle.RowFocus
            AppointmentLookUpEdit.Properties.View.OptionsView.ShowGroupPanel = False
            AppointmentLookUpEdit.Properties.View.OptionsView.ShowIndicator = False

            ' The lookup and the main form's grdClientAppt receive the same collection, so both
            ' list the same past appointments.
            AppointmentLookUpEdit.Properties.DataSource = value

            _ClientAppointments_Past = value
            'Changes to move data to view on XtraTabControl 1.18.6
            CType(My.Application.OpenForms("MainForm"), MainForm).grdClientAppt.DataSource = _ClientAppointments_Past
            'Changes to move data to view on XtraTabControl 1.20.0
            If presenter.AllowedToViewClientHistoryDetails = True Then
                ' The main form's previous-appointments tab is shown only when the presenter
                ' allows viewing client history details, and hidden otherwise.
                CType(My.Application.OpenForms("MainForm"), MainForm).tbpPrevAppt.PageVisible = True
            Else
                CType(My.Application.OpenForms("MainForm"), MainForm).tbpPrevAppt.PageVisible = False
            End If

        End Set
    End Property


#End Region

#Region "Custom List"

    ''' <summary>
    ''' Builds the popup columns for a custom-list lookup from the field's settings. The four GUID
    ''' key columns are always hidden and CustomListItemGUID is always visible. The checkbox, notes
    ''' and date columns are hidden when the field's matching Show flag is False, and the checkbox
    ''' columns take their captions from the field's titles. Columns keep the order in which they
    ''' are added.
    ''' </summary>
    Private Function GetCustomListValueColumns(ByVal item As CustomListField) As LookUpColumnInfoCollection
        Dim cListValueColumns As New LookUpColumnInfoCollection()

        Dim valueGuidInfo As New LookUpColumnInfo("CustomListValueGUID")
        valueGuidInfo.Visible = False
        cListValueColumns.Add(valueGuidInfo)

        Dim fieldGuidInfo As New LookUpColumnInfo("CustomListFieldGUID")
        fieldGuidInfo.Visible = False
        cListValueColumns.Add(fieldGuidInfo)

        Dim clientGuidInfo As New LookUpColumnInfo("ClientGUID")
        clientGuidInfo.Visible = False
        cListValueColumns.Add(clientGuidInfo)

        'this is a new column
        Dim consultationGuidInfo As New LookUpColumnInfo("ConsultationGUID")
        consultationGuidInfo.Visible = False
        cListValueColumns.Add(consultationGuidInfo)

        Dim itemGuidInfo As New LookUpColumnInfo("CustomListItemGUID")
        cListValueColumns.Add(itemGuidInfo)

        Dim checkbox1Info As New LookUpColumnInfo("ValueCheckbox1")
        If Not item.ShowCheckbox1 Then
            checkbox1Info.Visible = False
        End If
        ' The caption is set even when the column is hidden, so it is ready if the same collection
        ' is shown with the flag on.
        checkbox1Info.Caption = item.Checkbox1Title
        cListValueColumns.Add(checkbox1Info)

        Dim checkbox2Info As New LookUpColumnInfo("ValueCheckbox2")
        If Not item.ShowCheckbox2 Then
            checkbox2Info.Visible = False
        End If
        checkbox2Info.Caption = item.Checkbox2Title
        cListValueColumns.Add(checkbox2Info)

        Dim notesInfo As New LookUpColumnInfo("ValueNotes")
        If Not item.ShowNotes Then
            notesInfo.Visible = False
        End If
        cListValueColumns.Add(notesInfo)

        Dim dateInfo As New LookUpColumnInfo("ValueDate")
        If Not item.ShowDate Then
            dateInfo.Visible = False
        End If
        cListValueColumns.Add(dateInfo)

        Return cListValueColumns
    End Function

#End Region

#Region "Custom list or drop down list Property"
    'Get or Set the List of values for the Health Fund drop down
    'Get or Set the List of values for the Marital Status drop down as a XPCollection of type Data.MaritalStatus
    'Get or Set the List of values for the Ethnicity drop down as a XPCollection of type Data.Ethnicity
    'Get or Set the list of values used by the Postcode drop down
    'Get or Set the List of values for the Payment Types drop down as a XPCollection of type Data.PaymentTypes()
    'Get or Set the List of values for the Phone Types drop down as a XPCollection of type Data.PhoneTypes()
    'Get or Set the List of values for the Postcode drop down as a XPCollection of type Data.Postcodes()
    'Get or Set the list of values used by the ReferrerID1 drop down
#End Region

    Public Property HealthFundList() As HealthFundDataSet Implements MPPresenter.IClient.HealthFundList
        Get
            Return _healthFundList
        End Get
        Set(ByVal value As HealthFundDataSet)
            ' Keeps the dataset for the getter, shows the HealthFund text and stores
            ' HealthFundGUID.
            _healthFundList = value
            With HealthFundIDLookUpEdit.Properties
                .DataSource = value.HealthFund
                .DisplayMember = value.HealthFund.HealthFundColumn.ColumnName
                .ValueMember = value.HealthFund.HealthFundGUIDColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property

    ''' <summary>
    ''' Set the List of values for the Marital Status drop down as a XPCollection of type Data.MaritalStatus
    ''' </summary>
    ''' <value>XPCollection of type Data.MaritalStatus</value>
    ''' <remarks></remarks>
    Public WriteOnly Property MaritalStatusList() As MaritalStatusDataSet Implements MPPresenter.IClient.MaritalStatusList
        Set(ByVal Value As MaritalStatusDataSet)
            ' The dataset is kept in _maritalStatusList even though the property has no getter.
            _maritalStatusList = Value
            With ddMaritalStatus.Properties
                .DataSource = Value.MaritalStatus
                .DisplayMember = Value.MaritalStatus.MaritalStatusColumn.ColumnName
                .ValueMember = Value.MaritalStatus.MaritalStatusGUIDColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property

    ''' <summary>
    ''' Get or Set the List of values for the Ethnicity drop down as a XPCollection of type Data.Ethnicity
    ''' </summary>
    ''' <value>XPCollection of type Data.Ethnicity</value>
    ''' <remarks></remarks>
    Public Property EthnicityList() As EthnicityDataSet Implements MPPresenter.IClient.EthnicityList
        Get
            Return _ethnicityList
        End Get
        Set(ByVal value As EthnicityDataSet)
            _ethnicityList = value
            With EthnicityLookUpEdit.Properties
                .DataSource = value.Ethnicity
                .DisplayMember = value.Ethnicity.EthnicityColumn.ColumnName
                .ValueMember = value.Ethnicity.EthnicityGUIDColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property

    Public Property PaymentTypeList() As PaymentTypesDataSet Implements MPPresenter.IClient.PaymentTypeList
        Get
            Return _paymentTypeList
        End Get
        Set(ByVal value As PaymentTypesDataSet)
            ' Payment types follow the same pattern: the PaymentType text is shown and
            ' PaymentTypeGUID is stored.
            _paymentTypeList = value
            With PaymentTypeIDLookUpEdit.Properties
                .DataSource = value.PaymentTypes
                .DisplayMember = value.PaymentTypes.PaymentTypeColumn.ColumnName
                .ValueMember = value.PaymentTypes.PaymentTypeGUIDColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property

    Public WriteOnly Property PhoneTypeList() As PhoneTypeDataSet Implements MPPresenter.IClient.PhoneTypeList
        Set(ByVal value As PhoneTypeDataSet)
            With ddPhoneType
                ' The phone-type repository shows the PhoneType text and stores PhoneTypeGUID for
                ' each phone row.
                .DataSource = value.PhoneType
                .DisplayMember = value.PhoneType.PhoneTypeColumn.ColumnName
                .ValueMember = value.PhoneType.PhoneTypeGUIDColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property

    Public Property PostcodeList() As PostcodeDataSet Implements MPPresenter.IClient.PostcodeList
        Get
            Return _postcodeList
        End Get
        Set(ByVal value As PostcodeDataSet)
            'dataview to allow sort
            Dim dv As DataView = value.Postcode.DefaultView
            ' Sorting the table's DefaultView by Suburb and binding that view lists postcodes
            ' alphabetically by suburb. DefaultView is a single view shared by the table, so
            ' anything else bound to it sees the same sort.
            dv.Sort = value.Postcode.SuburbColumn.ColumnName

            _postcodeList = value

            With ddPostcode
                ' The sorted view is bound, not the table, while the member names come from the
                ' table's columns, which the view exposes unchanged.
                .DataSource = dv
                .DisplayMember = value.Postcode.SuburbColumn.ColumnName
                .ValueMember = value.Postcode.PostcodeGUIDColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property

    Public WriteOnly Property PractitionerList() As dpPractitionerListDataSet Implements MPPresenter.IClient.PractitionerList
        Set(ByVal value As dpPractitionerListDataSet)
            With cboPractitioner.Properties
                .DataSource = value.Users
                .DisplayMember = value.Users.UserFullNameColumn.ColumnName
                .ValueMember = value.Users.UserIDColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property

    Public WriteOnly Property ReferrerList() As ReferrersDataSet Implements MPPresenter.IClient.ReferrerList
        Set(ByVal value As ReferrersDataSet)
            With ReferrerID1LookupEdit
                ' The table is bound before the sort is set. Binding to a DataTable lists its rows
                ' through DefaultView, so the sort set below still orders the popup.
                .DataSource = value.Referrers
                'version 1.16.0 - use client setting to set the Referrer Display name
                Dim dv As DataView = value.Referrers.DefaultView
                ' With ClientNameLastFirst True, referrers are shown, listed and sorted by
                ' last-first name and the full-name column is hidden; with False it is the
                ' reverse. Both columns must already be in the popup view for their Visible flags
                ' to be set.
                If My.MyApplication.LANNEVEL.ClientNameLastFirst = True Then
                    .DisplayMember = value.Referrers.ReferrerLastFirstNameColumn.ColumnName
                    .View.Columns(value.Referrers.ReferrerFullNameColumn.ColumnName).Visible = False
                    .View.Columns(value.Referrers.ReferrerLastFirstNameColumn.ColumnName).Visible = True
                    dv.Sort = value.Referrers.ReferrerLastFirstNameColumn.ColumnName
                Else
                    .DisplayMember = value.Referrers.ReferrerFullNameColumn.ColumnName
                    .View.Columns(value.Referrers.ReferrerFullNameColumn.ColumnName).Visible = True
                    .View.Columns(value.Referrers.ReferrerLastFirstNameColumn.ColumnName).Visible = False
                    dv.Sort = value.Referrers.ReferrerFullNameColumn.ColumnName
                End If
                ' Whichever name is shown, the stored value is always the ReferrerGUID.
                .ValueMember = value.Referrers.ReferrerGUIDColumn.ColumnName
            End With
        End Set
    End Property

    Public Property TitleList() As DevExpress.Xpo.XPCollection(Of Data.Titles) Implements MPPresenter.IClient.TitleList
        Get
            Return _titleList
        End Get
        Set(ByVal value As DevExpress.Xpo.XPCollection(Of Data.Titles))
            _titleList = value
            With ClientTitleGUIDLookUpEdit.Properties
                ' Binds the collection itself, using the Title and TitleGUID property names as
                ' strings.
                .DataSource = _titleList
                .DisplayMember = "Title"
                .ValueMember = "TitleGUID"
                .ShowHeader = False
            End With
        End Set
    End Property

    Public WriteOnly Property UserList() As dpUserListDataSet Implements MPPresenter.IClient.UserList
        Set(ByVal value As dpUserListDataSet)
            ' The last-updated-by and created-by lookups share the same Users table, so both show
            ' UserFullName for the stored UserID.
            With ClientLastUpdatedByLookUpEdit.Properties
                .DataSource = value.Users
                .DisplayMember = value.Users.UserFullNameColumn.ColumnName
                .ValueMember = value.Users.UserIDColumn.ColumnName
                .ShowHeader = False
            End With

            With ClientCreatedByLookUpEdit.Properties
                .DataSource = value.Users
                .DisplayMember = value.Users.UserFullNameColumn.ColumnName
                .ValueMember = value.Users.UserIDColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property

    ''' <summary>
    ''' Runs when a past appointment is picked. A cleared value does nothing; otherwise the client
    ''' is saved, the chosen GUID is stored in AppointmentGUID and LoadAppointment runs, all behind
    ''' a wait dialog.
    ''' </summary>
    Private Sub AppointmentsLookupEdit_EditValueChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles AppointmentLookUpEdit.EditValueChanged
        If AppointmentLookUpEdit.EditValue Is Nothing Then Exit Sub
        'Add the next two lines to show a processing dialog
        MainForm.ShowNewWaitDialog("Loading Appointment Details...")
        'following line does a save of client data to ensure the latest current
        'pateints address and other data is captured
        SaveClient(False, True)
        ' The edit value comes from the AppointmentGUID column, which ClientAppointments_Past set
        ' as ValueMember, so it converts to Guid.
        AppointmentGUID = CType(AppointmentLookUpEdit.EditValue, Guid)
        LoadAppointment()
        MainForm.HideNewWaitDialog()
    End Sub

    ''' <summary>
    ''' Load the selected Previous Appointment with history data from the Consulatation/Visiti Tab. If the user has read only access for this data,  to see  this data 
    ''' </summary>
    ''' <remarks>
    ''' Modified v 1.32.4 - Disable Consultation Tab when a previous appointment with no read only access is selected
    ''' <para>Modified 23/01/2012 - Disable/Enable tabpage group when scrolling through Previous Appointments even there is Authorization for the user </para>
    ''' </remarks>
    Public Sub LoadAppointment()
        ' Re-enables the appointments tab on every load, before the branches below decide the
        ' state of the consultation pages.
        tbpAppointments.Enabled = True
        Dim AppointmentDAL As IAppointmentsDataAdapter = DataAdapterFactory.GetAppointmentsDataAdapter()
        'setup the blank Guid variable to use to test if the appointment Guid is empty
        Dim AppointmentBlankGUID As Guid = Guid.Empty
        Dim iTemp As Integer = 0
        Dim iTemp1 As Integer = 0
        'version 1.32.4 - Disable Consultation Tab when a previous appointment with no read only access is selected
        If Not AppointmentBlankGUID.Equals(AppointmentGUID) Then
            'end of 1.32.4
            '1.31.2 - changed loading of client histo to view client visit
            presenter.LoadAppointment()
            '  load the Consultation fields from the consultation table for this client if it exists
            'end 1.31.2
            For iTemp = 0 To grpConsultationLayout.TabPages.Count - 1
                'version 1.32.4 - Disable Consultation Tab when a previous appointment with no read only access is selected
                grpConsultationLayout.TabPages(iTemp).Enabled = True
                'end of 1.32.4
            Next
            ' Selecting page 0 is guarded because an empty tab collection has no index 0.
            If grpConsultationLayout.TabPages.Count > 0 Then
                grpConsultationLayout.SelectedTabPageIndex = 0
            End If

            SetupNonEditableControls()
            'version 1.32.4 - Disable Consultation Tab when a previous read only appointment without read only access is selected
        ElseIf presenter.AllowedToViewClientHistoryDetails = True Then
            ' With an empty AppointmentGUID, the presenter loads only when the user may view
            ' history, and every consultation page is then disabled. Without that permission
            ' nothing is loaded and the pages keep their current state.
            presenter.LoadAppointment()

            For iTemp1 = 0 To grpConsultationLayout.TabPages.Count - 1
                grpConsultationLayout.TabPages(iTemp1).Enabled = False
            Next
        End If
        'end of 1.32.4
    End Sub

    ''' <summary>
    ''' Opens a given appointment from elsewhere. When permitted, a change of EditValue raises
    ''' EditValueChanged, whose handler saves the client and loads the appointment, and the
    ''' appointments tab is brought forward. Without permission nothing changes.
    ''' </summary>
    Public Sub LoadAppointment(ByVal AppointmentGUID As Guid)
        If presenter.AllowedToViewClientHistoryDetails = True Then
            AppointmentLookUpEdit.EditValue = AppointmentGUID
            tbcClient.SelectedTabPage = tbpAppointments
        End If
    End Sub

    Private Sub DeceasedCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DeceasedCheckEdit.CheckedChanged
        ' CheckInactive reruns each time Deceased is ticked or cleared.
        CheckInactive()
    End Sub

    Private Sub gvReferral_CustomDrawEmptyForeground(ByVal sender As Object, ByVal e As CustomDrawEventArgs) Handles gvReferral.CustomDrawEmptyForeground
        ' The grid raises this while it has no rows to draw, and the word referrals is passed to
        ' ProcessEmptyDataGrid.
        ProcessEmptyDataGrid(sender, e, "referrals")
    End Sub

#End Region

End Class
