' Hosts an InvoiceMasterView that shows and edits the invoices and payments of one client, chosen
' from a lookup bound to a client list dataset. Load fills the client list, adds the view and
' fills it when a client GUID was passed in. The lookup, the Go button, the search dialog and the
' public LoadGLRecord and Create* methods all route through SetClientDetails and
' LoadClientDetails. Those two methods read and write the private client fields: GUID, referenced
' GUID, name and entry type. Most paths refuse to switch client while the view reports an unsaved
' record. In that case they put the lookup back to the current client with its change handler
' detached, so the put-back does not reload.
Imports Microsoft.VisualBasic
Imports vellaLix.MPBF
Imports vellaLix.MPPresenter.ApplicationEnums
Imports MPLicense
Imports DevExpress.XtraEditors.Controls
Imports System.Linq
Imports System.Linq.Expressions
Imports System.Collections.Generic
Partial Public Class InvoiceMasterForm
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rebuilt on every LoadClients call, and bound to the lookup through its DefaultView in
    ''' SetClientSortOrder.
    ''' </summary>
    Public dpClientListDataset As dpClientListDataSet
    Private daClients As IdpClientListDataAdapter
    ''' <summary>
    ''' Created in Load, or in LoadGLRecord if still Nothing; only baritmClient1_EditValueChanged
    ''' checks it for Nothing before use.
    ''' </summary>
    Public InvMasterView As InvoiceMasterView

    ''' <summary>
    ''' Zero means no type was given, which makes Load fill the view with type 0.
    ''' </summary>
    Private _transType As TransactionType
    ''' <summary>
    ''' Guid.Empty means no client is selected, which disables the client buttons in SetButtonState.
    ''' </summary>
    Private _clientGUIDToBeCharged As Guid
    ''' <summary>
    ''' For a third-party invoice, the client the charge refers to; cleared by every
    ''' LoadClientDetails call.
    ''' </summary>
    Private _referencedClientGUID As Guid
    Private _amountToBeCharged As Decimal = 0
    Private _clientName As String
    ''' <summary>
    ''' Read from the lookup row by GetClientEntryTypeID; LoadClientDetails uses it to decide
    ''' whether Client Details stays enabled.
    ''' </summary>
    Private _clientEntryTypeID As ClientType
#Region " Constructor "
    ''' <summary>
    ''' With no client GUID set, Load hides the view's controls.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.mp16
        ' Attached here rather than with Handles so the handler can be detached while the lookup
        ' value is put back.
        AddHandler baritmClient1.EditValueChanged, AddressOf baritmClient1_EditValueChanged

    End Sub

    ''' <summary>
    ''' Opens on a client with a given transaction type; Load passes both to InvMasterView.Fill.
    ''' </summary>
    Public Sub New(ByVal lClientGUIDToBeCharged As Guid, ByVal lTransactionType As TransactionType)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        _clientGUIDToBeCharged = lClientGUIDToBeCharged
        _transType = lTransactionType
        AddHandler baritmClient1.EditValueChanged, AddressOf baritmClient1_EditValueChanged

    End Sub

    ''' <summary>
    ''' Always opens in Invoice mode for the charged client, keeping the referenced client and the
    ''' amount.
    ''' </summary>
    Public Sub New(ByVal lClientGUIDToBeCharged As Guid, ByVal lReferencedClientGUID As Guid, ByVal lAmountToBeCharged As Decimal)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        _clientGUIDToBeCharged = lClientGUIDToBeCharged
        _referencedClientGUID = lReferencedClientGUID
        _amountToBeCharged = lAmountToBeCharged
        _transType = TransactionType.Invoice
        AddHandler baritmClient1.EditValueChanged, AddressOf baritmClient1_EditValueChanged

    End Sub
#End Region
#Region " Properties "
    Public Property TransType() As TransactionType
        Get
            TransType = _transType
        End Get
        Set(ByVal Value As TransactionType)
            _transType = Value
        End Set
    End Property
#End Region

    Private Sub InvoiceMasterForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Besides cancelling the close, this clears the shared MainForm.OKToClose flag.
        If InvMasterView.UnsavedRecordInForm Then
            DevExpress.XtraEditors.XtraMessageBox.Show("There is an unsaved Invoice or Payment in the Invoice editor.  Please Save or Cancel your edit before closing the Client Details.", "Unsaved Record", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MainForm.OKToClose = False
            e.Cancel = True

            Exit Sub
        End If

    End Sub

    Private Sub InvoiceMasterForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The client list must be bound before GetClientEntryTypeID, which looks the client up in
        ' ClientGridLookupEdit.
        Call LoadClients()

        InvMasterView = New InvoiceMasterView(False)
        InvMasterView.Dock = DockStyle.Fill
        Me.Controls.Add(InvMasterView)
        InvMasterView.Visible = True
        Call SetButtonState()

        ' A Guid compared with Nothing is compared with Guid.Empty, so both GUID tests agree. A
        ' client plus a type fills in that type, a client alone fills with type 0, and no client
        ' hides the controls.
        If Not _clientGUIDToBeCharged = Nothing AndAlso Not _clientGUIDToBeCharged = Guid.Empty AndAlso Not _transType = 0 Then
            Call GetClientEntryTypeID()

            InvMasterView.Fill(_clientGUIDToBeCharged, _clientEntryTypeID, _transType)

        ElseIf Not _clientGUIDToBeCharged = Nothing AndAlso Not _clientGUIDToBeCharged = Guid.Empty Then
            Call GetClientEntryTypeID()

            InvMasterView.Fill(_clientGUIDToBeCharged, _clientEntryTypeID, 0)
        Else
            InvMasterView.HideControls()
        End If

    End Sub
    Private Sub SetButtonState()

        ' Guid is a value type, so IsNothing is False here and only the Guid.Empty test decides
        ' the result.
        Dim blnSet As Boolean = Not IsNothing(_clientGUIDToBeCharged) AndAlso Not _clientGUIDToBeCharged = Guid.Empty

        barbtnitmClientDetails.Enabled = blnSet
        barbtnitmNewInvoice.Enabled = blnSet
        barbtnitmNewPayment.Enabled = blnSet
        barbtnitmStatement.Enabled = blnSet

    End Sub
    ''' <summary>
    ''' Refills the list, including inactive clients when Config says so. It then reapplies the
    ''' user's name order, which also rebinds the lookup and restores its selected client.
    ''' </summary>
    Private Sub LoadClients()
        dpClientListDataset = New dpClientListDataSet
        daClients = DataAdapterFactory.GetdpClientListDataAdapter
        daClients.Fill(dpClientListDataset, 0, 0, Config.IncludeInactiveClientsInClientList, True)
        Call SetClientSortOrder(My.MyApplication.LANNEVEL.ClientNameLastFirst)
    End Sub
    Private Sub GetClientEntryTypeID()

        ' The client must be in the list bound to the lookup; SetClientDetails reloads the list
        ' when it is not.
        ClientEntryTypeID = CType(ClientGridLookupEdit.GetRowByKeyValue(ClientGUIDToBeCharged), DataRowView).Item("ClientEntryTypeID")

    End Sub
    ''' <summary>
    ''' Switches to the client, then, if the ledger row exists, opens that transaction and records
    ''' it in the main form's recently-used list.
    ''' </summary>
    Public Sub LoadGLRecord(ByVal _clientGUID As Guid, ByVal _gLGUID As Guid, ByVal _transactionType As TransactionType)

        If Not IsNothing(InvMasterView) Then
            If InvMasterView.UnsavedRecordInForm Then
                DevExpress.XtraEditors.XtraMessageBox.Show("There is an unsaved Invoice or Payment in the Invoice editor.  Please Save or Cancel your edit before creating a new Invoice", "Unsaved Record", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub
            End If
        Else
            InvMasterView = New InvoiceMasterView
        End If

        ClientGUIDToBeCharged = _clientGUID
        Call SetClientDetails()
        Call LoadClientDetails()
        Dim dta As IGeneralLedgerDataAdapter1 = DataReaderFactory.GetInvoicesDataAdapter
        ' A GL GUID with no row leaves only the client loaded, with no transaction and no
        ' recently-used entry.
        If dta.GetRecordCountByGLGUID(_gLGUID) <> 0 Then
            InvMasterView.GetTransactionByInvPayGUID(_gLGUID)
            InvMasterView.LoadTransaction(_gLGUID, _transactionType)
            InvMasterView.HighlightAssociatedTransactions()

            ' Add this form the the Most Recently Used list, if it is not a NULL file 
            Dim cleanFile As String
            ' Builds a recently-used entry, for example "{gl guid}|1042 - Client A||Invoice". It
            ' relies on ClientName, which LoadClientDetails has just set. Any type other than
            ' Invoice or Payment gives an empty string, and no entry is added.
            Select Case _transactionType
                Case Is = MPBF.TransactionType.Invoice
                    Dim dataArray() As String = {_gLGUID.ToString, "|", InvMasterView.ctlInvoice.InvoiceIDTextEdit.Text, " - ", ClientName, "||", _transactionType.ToString}
                    cleanFile = String.Concat(dataArray)
                Case Is = MPBF.TransactionType.Payment
                    Dim dataArray() As String = {_gLGUID.ToString, "|", InvMasterView.ctlPayment.PaymentIDTextEdit.Text, " - ", ClientName, "||", _transactionType.ToString}
                    cleanFile = String.Concat(dataArray)
                Case Else
                    cleanFile = ""
            End Select
            If Not String.Empty.Equals(cleanFile) Then
                CType(My.Application.OpenForms("MainForm"), MainForm).AddToMostRecentList(cleanFile, CType(My.Application.OpenForms("MainForm"), MainForm).arMRUTransactionList)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Switches to a client without opening a transaction; refused while a record is unsaved.
    ''' </summary>
    Public Sub LoadGLRecord(ByVal _clientGUID As Guid)

        If Not IsNothing(InvMasterView) Then
            If InvMasterView.UnsavedRecordInForm Then
                DevExpress.XtraEditors.XtraMessageBox.Show("There is an open Invoice or Payment in the Invoice editor.  Please Save or Cancel your edit before loading a Client Record", "Open Record", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub
            End If
        Else
            InvMasterView = New InvoiceMasterView
        End If

        ClientGUIDToBeCharged = _clientGUID
        Call SetClientDetails()
        Call LoadClientDetails()

    End Sub
    ''' <summary>
    ''' Looks up the client and transaction type from the GL row, then delegates to the
    ''' three-argument overload. Returns False only when no row matches; a malformed GUID string
    ''' makes New Guid throw.
    ''' </summary>
    Public Function LoadGLRecord(ByVal _transactionGUID As String) As Boolean

        Dim daInvoices As IGeneralLedgerDataAdapter1
        Dim dsInvoices As New GeneralLedgerDataSet

        daInvoices = DataReaderFactory.GetInvoicesDataAdapter
        Dim lngGLGUID As Guid = New Guid(_transactionGUID)

        daInvoices.FillByGLGUID(dsInvoices, lngGLGUID)

        If dsInvoices.GeneralLedger.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Transaction not found in database", "vellaLix - Not Found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Dim lngClientGUID As Guid = dsInvoices.GeneralLedger(0).ClientGUID
        Dim lngTransactionType As TransactionType = dsInvoices.GeneralLedger(0).GLTransactionTypeID

        LoadGLRecord(lngClientGUID, lngGLGUID, lngTransactionType)

        Return True

    End Function
#Region " Control Events "
    ''' <summary>
    ''' With an unsaved record, the lookup is reset to the current client with its handler detached,
    ''' so the reset does not trigger a reload.
    ''' </summary>
    Private Sub barbtnitmGo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmGo.ItemClick

        If InvMasterView.UnsavedRecordInForm Then

            RemoveHandler baritmClient1.EditValueChanged, AddressOf baritmClient1_EditValueChanged
            baritmClient1.EditValue = ClientGUIDToBeCharged
            AddHandler baritmClient1.EditValueChanged, AddressOf baritmClient1_EditValueChanged

            DevExpress.XtraEditors.XtraMessageBox.Show("There is an open Invoice or Payment in the Invoice editor.  Please Save or Cancel your edit before closing the Client Details.", "Open Record", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not _clientGUIDToBeCharged = Nothing AndAlso _clientGUIDToBeCharged <> Guid.Empty Then
            Call LoadClientDetails()
        End If
        SetButtonState()

    End Sub
#End Region
    ''' <summary>
    ''' Takes the client from the lookup value, not from the field, and clears the referenced
    ''' client. It reads the entry type and the name; the name setter also retitles the form. It
    ''' then refills the view with type 0.
    ''' </summary>
    Private Sub LoadClientDetails()

        ClientGUIDToBeCharged = baritmClient1.EditValue
        ' Callers that need a referenced client must set it after this method returns, because it
        ' is cleared here.
        ReferencedClientGUID = Nothing
        Call GetClientEntryTypeID()
        ClientName = CType(ClientGridLookupEdit.GetRowByKeyValue(ClientGUIDToBeCharged), DataRowView).Item("ClientFirstLastName")

        ' The client list is handed to the view only once, except for third-party clients below.
        If IsNothing(InvMasterView.ClientList) Then
            InvMasterView.ClientList = dpClientListDataset.Client
        End If
        InvMasterView.EditingRecord = False
        InvMasterView.Fill(_clientGUIDToBeCharged, _clientEntryTypeID, 0)

        ' Third-party entries reload the client list, give the view the fresh table, and disable
        ' Client Details. Any type other than these two leaves the button as it was.
        Select Case _clientEntryTypeID
            Case ClientType.ClientEntry
                barbtnitmClientDetails.Enabled = True

            Case ClientType.ThirdPartyEntry
                LoadClients()
                InvMasterView.ClientList = dpClientListDataset.Client
                barbtnitmClientDetails.Enabled = False

        End Select

    End Sub
    Public Property ClientGUIDToBeCharged() As Guid
        Get
            ClientGUIDToBeCharged = _clientGUIDToBeCharged
        End Get
        Set(ByVal Value As Guid)
            _clientGUIDToBeCharged = Value
        End Set
    End Property
    Public Property ReferencedClientGUID() As Guid
        Get
            ReferencedClientGUID = _referencedClientGUID
        End Get
        Set(ByVal Value As Guid)
            _referencedClientGUID = Value
        End Set
    End Property
    Public Property ClientName() As String
        Get
            ClientName = _clientName
        End Get
        Set(ByVal Value As String)
            _clientName = Value
            ' The caption follows the name, for example "Invoices - Client A".
            Me.Text = "Invoices - " & Value
        End Set
    End Property
    Public Property ClientEntryTypeID() As ClientType
        Get
            ClientEntryTypeID = _clientEntryTypeID
        End Get
        Set(ByVal Value As ClientType)
            _clientEntryTypeID = Value
        End Set
    End Property
    ''' <summary>
    ''' Scans the bound list for the client; if it is absent, the list is reloaded so the lookup can
    ''' show it. It then selects the client in the lookup.
    ''' </summary>
    Public Sub SetClientDetails()

        Dim blnClientFound As Boolean = False

        For Each currentRow As dpClientListDataSet.ClientRow In dpClientListDataset.Client
            If Object.Equals(currentRow.ClientGUID, ClientGUIDToBeCharged) Then
                blnClientFound = True
                Exit For
            End If
        Next
        If Not blnClientFound Then
            LoadClients()
        End If
        baritmClient1.EditValue = ClientGUIDToBeCharged

    End Sub

    ''' <summary>
    ''' Unlike CreateAppointmentInvoice, this does not check for an unsaved record first. The entry
    ''' type set next is re-read from the lookup row by LoadClientDetails.
    ''' </summary>
    Public Sub CreatePartialAppointmentInvoice(ByVal lAppointmentGUID As Guid, ByVal lThirdPartyGUIDToBeCharged As Guid, ByVal lReferencedClientGUID As Guid, ByVal lAmountToBeCharged As Decimal)

        ClientEntryTypeID = ClientType.ThirdPartyEntry
        ClientGUIDToBeCharged = lThirdPartyGUIDToBeCharged
        SetClientDetails()
        LoadClientDetails()
        ' Set after LoadClientDetails, which clears it.
        ReferencedClientGUID = lReferencedClientGUID

        InvMasterView.NewPartialAppointmentInvoice(lAppointmentGUID, lThirdPartyGUIDToBeCharged, lReferencedClientGUID, lAmountToBeCharged)

    End Sub
    ''' <summary>
    ''' Refused while a record is unsaved. A client entry charges the appointment's client with no
    ''' reference. A third-party entry charges ThirdPartyGUID and references the appointment's
    ''' client.
    ''' </summary>
    Public Sub CreateAppointmentInvoice(ByVal Appointment As AppointmentsDataSet.AppointmentsRow, ByVal ClientOrThirdParty As ClientType, ByVal ThirdPartyGUID As Guid)

        If InvMasterView.UnsavedRecordInForm Then
            DevExpress.XtraEditors.XtraMessageBox.Show("There is an open Invoice or Payment in the Invoice editor.  Please Save or Cancel your edit before creating a new Invoice", "Open Record", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub
        End If


        ClientEntryTypeID = ClientOrThirdParty

        Select Case ClientOrThirdParty
            Case ClientType.ClientEntry
                ClientGUIDToBeCharged = Appointment.ClientGUID

            Case ClientType.ThirdPartyEntry
                ClientGUIDToBeCharged = ThirdPartyGUID

        End Select
        SetClientDetails()
        LoadClientDetails()
        ' Done after LoadClientDetails, because that call resets ReferencedClientGUID to Nothing.
        Select Case ClientOrThirdParty
            Case ClientType.ClientEntry
                ReferencedClientGUID = Nothing

            Case ClientType.ThirdPartyEntry
                ReferencedClientGUID = Appointment.ClientGUID

        End Select

        InvMasterView.NewAppointmentInvoice(Appointment, ClientOrThirdParty, ClientGUIDToBeCharged, ReferencedClientGUID)

    End Sub
#Region " Client Drop Down "
    Private Sub FirstNameLastNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstNameLastNameToolStripMenuItem.Click
        Call SetClientSortOrder(False)
    End Sub

    Private Sub LastNameFirstNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastNameFirstNameToolStripMenuItem.Click
        Call SetClientSortOrder(True)
    End Sub
    ''' <summary>
    ''' Sorts the client view by column 2's field when the flag is True and by column 1's otherwise.
    ''' It shows only that column and uses its field as the display text. The Begin/EndUpdate pairs
    ''' batch the changes into one redraw, and the selected client is reasserted after rebinding.
    ''' </summary>
    Private Sub SetClientSortOrder(ByVal boolClientNameLastFirst As Boolean)

        Dim dvClients As DataView = dpClientListDataset.Client.DefaultView
        baritmClient1.BeginUpdate()

        With ClientGridLookupEdit
            .BeginUpdate()
            .View.BeginUpdate()

            If boolClientNameLastFirst Then
                dvClients.Sort = ClientGridLookUpEditView.Columns(2).FieldName

                ClientGridLookUpEditView.Columns(1).Visible = False
                ClientGridLookUpEditView.Columns(2).Visible = True

                ClientGridLookUpEditView.Columns(1).VisibleIndex = -1
                ClientGridLookUpEditView.Columns(2).VisibleIndex = 0

                .DisplayMember = ClientGridLookUpEditView.Columns(2).FieldName
            Else
                dvClients.Sort = ClientGridLookUpEditView.Columns(1).FieldName

                ClientGridLookUpEditView.Columns(2).Visible = False
                ClientGridLookUpEditView.Columns(1).Visible = True

                ClientGridLookUpEditView.Columns(2).VisibleIndex = -1
                ClientGridLookUpEditView.Columns(1).VisibleIndex = 0

                .DisplayMember = ClientGridLookUpEditView.Columns(1).FieldName
            End If

            .DataSource = dvClients

            .View.EndUpdate()
            .EndUpdate()
        End With

        baritmClient1.EndUpdate()

        ' Rebinding the data source can change the selection, so the current client is selected
        ' again.
        baritmClient1.EditValue = ClientGUIDToBeCharged

    End Sub
#End Region
    ''' <summary>
    ''' On OK, loads the chosen transaction under a wait cursor; Finally restores the previous
    ''' cursor even if the load throws.
    ''' </summary>
    Private Sub barbtnitmSearch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmSearch.ItemClick

        Dim InvP As New InvoiceSearch
        InvP.StartPosition = FormStartPosition.CenterScreen
        Using InvP
            Dim result As DialogResult = InvP.ShowDialog()
            If result = DialogResult.OK Then
                Dim currentCursor As Cursor = Cursor.Current
                Try

                    Cursor.Current = Cursors.WaitCursor
                    LoadGLRecord(InvP.ClientGUID, InvP.GLGUID, InvP.TransactionType)
                Finally
                    Cursor.Current = currentCursor
                End Try
            End If
        End Using
    End Sub

    Private Sub baritmClient1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' LoadClients, called early in Load, sets the lookup value before InvMasterView exists, so
        ' this event can fire while the view is Nothing.
        If InvMasterView Is Nothing Then Exit Sub

        If InvMasterView.UnsavedRecordInForm Then

            RemoveHandler baritmClient1.EditValueChanged, AddressOf baritmClient1_EditValueChanged
            baritmClient1.EditValue = ClientGUIDToBeCharged
            AddHandler baritmClient1.EditValueChanged, AddressOf baritmClient1_EditValueChanged

            DevExpress.XtraEditors.XtraMessageBox.Show("There is an open Invoice or Payment in the Invoice editor.  Please Save or Cancel your edit before closing the Client Details.", "Open Record", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Call LoadClientDetails()
        SetButtonState()

    End Sub
    Private Sub barbtnitmClientDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmClientDetails.ItemClick
        ' As in SetButtonState, IsNothing on a Guid is False, so only an empty GUID exits.
        If IsNothing(ClientGUIDToBeCharged) OrElse Guid.Empty.Equals(ClientGUIDToBeCharged) Then
            Exit Sub
        End If
        CType(My.Application.OpenForms("MainForm"), MainForm).GetClientView(ClientGUIDToBeCharged, False)
    End Sub

    Private Sub barbtnitmRefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmRefresh.ItemClick
        ' Reloads only the client list; the view keeps the data it already shows.
        LoadClients()
    End Sub

    Private Sub barbtnitmNewInvoice_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmNewInvoice.ItemClick
        InvMasterView.CreateNewInvoice()
    End Sub

    Private Sub barbtnitmNewPayment_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmNewPayment.ItemClick
        InvMasterView.CreateNewPayment()
    End Sub

    ''' <summary>
    ''' StatementType 0 fills with no date range and 1 uses the chosen start and end. For 2,
    ''' MonthYear is split on "/" into a month part and a year part. The year part gets 2000 added,
    ''' and the range runs from day 1 to the month's last day, for example day 29 for month 2 in a
    ''' leap year. Other values produce nothing.
    ''' </summary>
    Private Sub barbtnitmStatement_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmStatement.ItemClick
        Using selector As New StatementSelector
        Dim retval As DialogResult = selector.ShowDialog
        If retval = DialogResult.OK Then
            Dim sHelper As New StatementHelper(ClientGUIDToBeCharged)
            Select Case selector.StatementType
                Case Is = 0
                    sHelper.FillStatement()
                Case Is = 1
                    sHelper.FillStatement(selector.StartDate, selector.EndDate)
                Case Is = 2
                    Dim s As String = selector.MonthYear
                    Dim m As Integer
                    Dim y As Integer
                    Dim MonthYear() As String = s.Split("/"c)
                    m = CInt(MonthYear(0))
                    y = CInt(MonthYear(1)) + 2000
                    Dim sdate As New DateTime(y, m, 1)
                    Dim edate As New DateTime(y, m, Date.DaysInMonth(y, m))
                    sHelper.FillStatement(sdate, edate)
            End Select
        End If
        End Using
    End Sub
End Class
