' A user control that lists one client's general-ledger invoices and payments in a grid and hosts
' an invoice editor and a payment editor in PanelControl1, showing at most one of them at a time.
' Fill must run first: it stores the client to be charged and creates the presenter, which then
' feeds the grid and lookups back through the IInvoiceMaster properties such as TransactionList.
' Clicking a row loads that record into the matching editor and flags the grid rows linked to it.
' It also adds the record to the main form's recent list and refreshes the third-party panel.
' Whenever the grid's data source changes, a green or red outstanding balance is recalculated.
' EditingRecord and the editors' Save buttons together stop the user from leaving a record with
' unsaved changes.
Imports DevExpress.XtraEditors
Imports vellaLix.Data
Imports vellaLix.MPBF
Imports vellaLix.MPPresenter

Public Class InvoiceMasterView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IInvoiceMaster

    Private _amountToBeCharged As Integer = 0
    ''' <summary>
    ''' Registered with grdTransactions in the Load handler. CustomRowCellEdit swaps it in so that
    ''' payment rows show no InvoicePrinted editor.
    ''' </summary>
    Private emptyEditor As New DevExpress.XtraEditors.Repository.RepositoryItem

    Private presenter As InvoiceMasterPresenter
    ''' <summary>
    ''' These field-initialised editors are replaced by new instances in the Load handler when not
    ''' in design mode, so code that runs before Load works on the originals.
    ''' </summary>
    Friend ctlInvoice As New InvoiceView(Me)
    Friend ctlPayment As New PaymentRecordView1(Me)
    Private _clientGUIDToBeCharged As System.Guid
    Private _transType As TransactionType = TransactionType.None
    Private ThirdPartyClientGUID As Guid

    ''' <summary>
    ''' A single unit of work on the default XPO data layer, lasting as long as this control and
    ''' handed to every presenter that Fill creates.
    ''' </summary>
    Private _session As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
    Private _editingRecord As Boolean
    Private _fromClientDetails As Boolean = True

    Private _referencedClientGUID As Guid

    ''' <summary>
    ''' The grid's current data row. TransactionList sets it to the first row or Nothing, and
    ''' LoadTransaction moves it to the clicked row. GetTransactionDetails reads its GLGUID and
    ''' GLTransactionTypeID.
    ''' </summary>
    Private _transaction As DataRow

    ''' <summary>
    ''' The result of the last presenter lookup of payments tied to the selected transaction, used
    ''' to set the LinkedTransaction flags.
    ''' </summary>
    Private dsAssociatedTransactions As GeneralLedgerPaymentDataSet
    Private selectedTransactionType As TransactionType

    Private _allowInvoiceItemPriceEdit As Boolean

    Private _clientEntryTypeID As MPPresenter.ApplicationEnums.ClientType
    Private _clientThirdPartyInvoices As DevExpress.Xpo.XPView
    Private _thirdPartyClients As DevExpress.Xpo.XPView
    ''' <summary>
    ''' A bold font built on first use by the RowStyle handler and disposed when the control is
    ''' disposed.
    ''' </summary>
    Private _focusedRowFont As Font

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal SentFromClientDetails As Boolean)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.FromClientDetails = SentFromClientDetails

    End Sub

    ''' <summary>
    ''' Set true once a new invoice or payment is created. UnsavedRecordInForm treats it as unsaved
    ''' work when the matching editor is hidden.
    ''' </summary>
    Public Property EditingRecord() As Boolean
        Get
            Return _editingRecord
        End Get
        Set(ByVal value As Boolean)
            _editingRecord = value
        End Set
    End Property

    Public Property FromClientDetails() As Boolean
        Get
            Return _fromClientDetails
        End Get
        Set(ByVal value As Boolean)
            _fromClientDetails = value
        End Set
    End Property

    ''' <summary>
    ''' Must be called before ReloadTransactionList or any highlighting, because it creates the
    ''' presenter they use. Calling it again replaces the presenter but keeps the same unit of work.
    ''' </summary>
    Public Sub Fill(ByVal ClientGUIDToBeCharged As Guid, _
                    ByVal ClientEntryType As MPPresenter.ApplicationEnums.ClientType, _
                    Optional ByVal TransType As MPBF.TransactionType = MPBF.TransactionType.None)

        _clientGUIDToBeCharged = ClientGUIDToBeCharged
        _transType = TransType
        _clientEntryTypeID = ClientEntryType

        ' Hides both editors and clears the binding source, so nothing from the previous client
        ' stays on screen while the new presenter loads.
        ctlInvoice.Visible = False
        ctlPayment.Visible = False
        GeneralLedgerBindingSource.DataSource = Nothing

        presenter = New InvoiceMasterPresenter(_session, Me)

        btnNewPayment.Enabled = True
        btnNewInvoice.Enabled = True

        ' With an Invoice or Payment TransType, a blank record of that kind is opened at once.
        ' None (the default) only shows the list.
        Select Case _transType
            Case MPBF.TransactionType.Invoice
                NewInvoice()
            Case MPBF.TransactionType.Payment
                NewPayment()
        End Select

        ' The third-party grid shows the invoices that reference this client for a ThirdParty
        ' entry, or the clients on the invoice for a linked client. Only the linked-client layout
        ' shows the referenced-client column, as the fifth column. Other client types leave the
        ' grid setup unchanged.
        Select Case ClientEntryType
            Case MPPresenter.ApplicationEnums.ClientType.ThirdParty
                grdThirdPartyInvoices.MainView = gvThirdPartyInvoices
                colGLReferenceToClientGUID.Visible = False
                gvTransactions.OptionsView.ShowAutoFilterRow = False

            Case MPPresenter.ApplicationEnums.ClientType.Client_LinkedToClient

                grdThirdPartyInvoices.MainView = gvLinkedClients
                colGLReferenceToClientGUID.VisibleIndex = 4
                colGLReferenceToClientGUID.Visible = True
                gvLinkedClients.OptionsView.ShowGroupPanel = False
                gvTransactions.OptionsView.ShowAutoFilterRow = False

        End Select
    End Sub

    ''' <summary>
    ''' Requires the form registered as "MainForm" to be open. The lookup returns Nothing otherwise,
    ''' and the call then fails.
    ''' </summary>
    Private Sub SyncTransactions()
        Dim MainForm As MainForm = DirectCast(My.Application.OpenForms("MainForm"), MainForm)
        MainForm.SyncGroup(MPSync.MPSync.ScopeGroup.SyncTransactions)

    End Sub

    ''' <summary>
    ''' Syncs the transactions scope with the main form before asking the presenter to reload, so
    ''' the reload reads the synced data. Then it re-enables both New buttons and re-flags rows
    ''' linked to the focused row.
    ''' </summary>
    Public Sub ReloadTransactionList()
        SyncTransactions()
        presenter.ReloadTransactions()
        btnNewPayment.Enabled = True
        btnNewInvoice.Enabled = True
        HighlightAssociatedTransactions()

        ' The appointment book, when one exists, is told to refresh its outstanding-balance
        ' display so it matches the reloaded ledger.
        If Not IsNothing(MainForm.ApptBook) Then
            MainForm.ApptBook.ReloadOutstandingBalanceInfo()
        End If
    End Sub


    Private Sub InvoiceMasterView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In the designer the field-initialised editors are kept. At run time fresh ones are
        ' created, each given this control as its owner.
        If Not Me.DesignMode Then
            ctlInvoice = New InvoiceView(Me)
            ctlPayment = New PaymentRecordView1(Me)
        End If

        ctlInvoice.Visible = False
        ctlInvoice.Dock = DockStyle.Fill
        PanelControl1.Controls.Add(ctlInvoice)

        ctlPayment.Visible = False
        ctlPayment.Dock = DockStyle.Fill
        PanelControl1.Controls.Add(ctlPayment)

        ' Both New buttons stay disabled until Fill or ReloadTransactionList enables them, because
        ' no client or presenter exists yet.
        btnNewInvoice.Enabled = False
        btnNewPayment.Enabled = False

        Dim InvDA As IGeneralLedgerDataAdapter1 = DataReaderFactory.GetInvoicesDataAdapter
        ' The InvoicePrinted column is shown only when the invoices data adapter reports that
        ' printing confirmation is in use.
        gvTransactions.Columns("InvoicePrinted").Visible = InvDA.GetConfirmInvoicePrintedOK

        grdTransactions.RepositoryItems.Add(emptyEditor)
    End Sub

    Public Sub HideControls()
        If Not ctlPayment Is Nothing Then
            ctlPayment.Visible = False
        End If

        If Not ctlInvoice Is Nothing Then
            ctlInvoice.Visible = False
        End If
    End Sub


#Region "Client List"

    ''' <summary>
    ''' Reads back as Nothing until a table has been assigned. The same table feeds two lookups:
    ''' ddClient turns GLReferenceToClientGUID values, and the client name in recent-list entries,
    ''' into display text, and ddLCClient maps ClientGUID to ClientFirstLastName.
    ''' </summary>
    Public Property ClientList() As dpClientListDataSet.ClientDataTable
        Get
            If IsNothing(ddClient.DataSource) Then
                Return Nothing
            Else
                Return DirectCast(ddClient.DataSource, dpClientListDataSet.ClientDataTable)
            End If

        End Get
        Set(ByVal value As dpClientListDataSet.ClientDataTable)

            ddClient.DataSource = value
            colGLReferenceToClientGUID.ColumnEdit = ddClient

            ddLCClient.DataSource = value
            ddLCClient.ValueMember = "ClientGUID"
            ddLCClient.DisplayMember = "ClientFirstLastName"

        End Set
    End Property
#End Region

#Region "Invoice/Payment Management"

    Private Sub btnNewInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewInvoice.Click
        CreateNewInvoice()
    End Sub

    ''' <summary>
    ''' An empty client GUID falls through to the prompt. Otherwise the referenced client is
    ''' cleared, so a manual invoice has no third-party reference, before the invoice opens.
    ''' </summary>
    Friend Sub CreateNewInvoice()
        If Not IsNothing(_clientGUIDToBeCharged) Then
            If _clientGUIDToBeCharged.Equals(Guid.Empty) Then
                ' do nowt
            Else
                Me.ReferencedClientGUID = Guid.Empty
                NewInvoice()
                Exit Sub
            End If
        End If

        XtraMessageBox.Show("Please select a Client before creating a new Invoice")

    End Sub

    ''' <summary>
    ''' Shows the invoice editor first, then asks it for a new invoice number; -1 means no number
    ''' could be obtained. Exit Sub inside the Try still runs Finally, so the cursor comes back, and
    ''' AddInvoiceItem is reached only after a successful create. For example, with a valid number
    ''' it sets EditingRecord, restores the cursor, then adds the first line item.
    ''' </summary>
    Private Sub NewInvoice()
        Dim oldCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor

            ControlVisibilty(False, True)

            Dim NextInvoiceID As Integer = ctlInvoice.AddNewInvoice(_clientGUIDToBeCharged, _referencedClientGUID, _amountToBeCharged)
            If NextInvoiceID = -1 Then
                XtraMessageBox.Show("Unable to get the next InvoiceID", "Invoice record cannot be created", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.EditingRecord = False
                Exit Sub
            End If

            Me.EditingRecord = True

        Finally
            Cursor.Current = oldCursor
        End Try

        ctlInvoice.AddInvoiceItem()

    End Sub


    ''' <summary>
    ''' Stores both GUIDs before creating the invoice so the editor can read them back through this
    ''' control. Unlike NewInvoice, it shows the invoice editor only after a successful create and
    ''' leaves EditingRecord unchanged.
    ''' </summary>
    Public Sub NewAppointmentInvoice(ByVal Appointment As AppointmentsDataSet.AppointmentsRow, ByVal ClientOrThirdParty As MPPresenter.ApplicationEnums.ClientType, ByVal lClientGUIDToBeCharged As System.Guid, ByVal lReferencedClientGUID As System.Guid)
        _clientGUIDToBeCharged = lClientGUIDToBeCharged
        _referencedClientGUID = lReferencedClientGUID
        Dim NextInvoiceID As Integer = ctlInvoice.AddNewInvoice(Appointment)
        If NextInvoiceID = -1 Then
            XtraMessageBox.Show("Unable to get the next InvoiceID", "Invoice record cannot be created", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ControlVisibilty(False, True)
    End Sub

    ''' <summary>
    ''' Creates an invoice for part of an appointment, charged to a third party. The amount goes
    ''' straight to the editor and the _amountToBeCharged field is left as it is.
    ''' </summary>
    Public Sub NewPartialAppointmentInvoice(ByVal lAppointmentGUID As System.Guid, ByVal lThirdPartyGUIDToBeCharged As System.Guid, ByVal lReferencedClientGUID As Guid, ByVal lAmountToBeCharged As Decimal)
        _clientGUIDToBeCharged = lThirdPartyGUIDToBeCharged
        _referencedClientGUID = lReferencedClientGUID
        Dim NextInvoiceID As Integer = ctlInvoice.AddNewPartialInvoice(lAppointmentGUID, lThirdPartyGUIDToBeCharged, lReferencedClientGUID, lAmountToBeCharged)
        If NextInvoiceID = -1 Then
            XtraMessageBox.Show("Unable to get the next InvoiceID", "Invoice record cannot be created", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ControlVisibilty(False, True)
    End Sub


    ''' <summary>
    ''' Delegates to the payment editor, which builds a payment against the given invoice row; -1
    ''' means failure. Editor visibility is not changed here.
    ''' </summary>
    Private Sub NewAppointmentPayment(ByVal Invoice As InvoiceDetailsDataSet.GeneralLedgerRow)
        Dim NextPaymentID As Integer = ctlPayment.AddNewInvoicePayment(Invoice)
        If NextPaymentID = -1 Then
            XtraMessageBox.Show("Unable to get the next PaymentID", "Payment record cannot be created", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same guard as CreateNewInvoice, but the referenced client GUID is kept.
    ''' </summary>
    Friend Sub CreateNewPayment()
        If Not IsNothing(_clientGUIDToBeCharged) Then
            If _clientGUIDToBeCharged.Equals(Guid.Empty) Then
                ' do nothing
            Else
                NewPayment()
                Exit Sub
            End If
        End If
        XtraMessageBox.Show("Please select a Client before creating a new Payment record")

    End Sub

    Private Sub btnNewPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewPayment.Click
        CreateNewPayment()
    End Sub

    ''' <summary>
    ''' Shows the payment editor before creating the record, passing Nothing as the second argument.
    ''' The -1 failure path clears EditingRecord, and the Finally still restores the cursor.
    ''' </summary>
    Private Sub NewPayment()
        Dim oldCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor
            ControlVisibilty(True, False)

            Dim NextPaymentID As Integer = ctlPayment.AddNewPayment(_clientGUIDToBeCharged, Nothing)

            If NextPaymentID = -1 Then
                XtraMessageBox.Show("Unable to get the next PaymentID", "Payment record cannot be created", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.EditingRecord = False
                Exit Sub
            End If

            Me.EditingRecord = True

        Finally
            Cursor.Current = oldCursor
        End Try
    End Sub
#End Region

    Public Property ClientGUID() As System.Guid Implements MPPresenter.IInvoiceMaster.ClientGUID
        Get
            Return _clientGUIDToBeCharged
        End Get
        Set(ByVal value As System.Guid)
            _clientGUIDToBeCharged = value
        End Set
    End Property

    Public Property ReferencedClientGUID As System.Guid Implements MPPresenter.IInvoiceMaster.ReferencedClientGUID
        Get
            Return _referencedClientGUID

        End Get
        Set(ByVal Value As System.Guid)
            _referencedClientGUID = Value
        End Set
    End Property

#Region "Transactions"

    ''' <summary>
    ''' The getter casts the grid's data source, so it is Nothing until the presenter assigns a
    ''' table.
    ''' </summary>
    Public Property TransactionList() As DataTable Implements MPPresenter.IInvoiceMaster.TransactionList
        Get
            Return DirectCast(grdTransactions.DataSource, DataTable)
        End Get
        Set(ByVal value As DataTable)
            If Not IsNothing(value) Then
                ' Adds an Int32 LinkedTransaction column. HighlightAssociatedTransactions sets it
                ' to 1 for rows tied to the selected record and 0 for all others.
                value.Columns.Add("LinkedTransaction", Type.GetType("System.Int32"))
            End If

            grdTransactions.DataSource = value

            ' The current transaction is reset to the first row, or Nothing for an empty or
            ' missing table, before highlighting runs.
            If Not value Is Nothing Then
                If value.Rows.Count > 0 Then
                    _transaction = value.Rows(0)
                Else
                    _transaction = Nothing
                End If
            Else
                _transaction = Nothing
            End If

            HighlightAssociatedTransactions()

        End Set
    End Property

    Public Property Transaction As DataRow
        Get
            Return _transaction
        End Get
        Set(ByVal value As DataRow)
            _transaction = value
        End Set
    End Property

    Private Sub gvTransactions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvTransactions.Click
        LoadTransaction()
    End Sub

    ''' <summary>
    ''' Refuses to switch while an editor holds unsaved work; EditingRecord is forced true so later
    ''' checks keep refusing. An empty table hides both editors and the grid.
    ''' </summary>
    Private Sub LoadTransaction()
        If IsNothing(TransactionList) Then
            Exit Sub
        End If

        If UnsavedRecordInForm() Then
            Me.EditingRecord = True
            XtraMessageBox.Show("Please click Cancel or Save on the current open record before continuing", _
                                "Invoice/Payment has not been saved/cancelled", MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            Me.EditingRecord = False
        End If

        If TransactionList.Rows.Count = 0 Then
            Me.ControlVisibilty(False, False)
            grdTransactions.Visible = False

        Else
            ' Maps the focused view row to its index in the DataTable, so sorting or filtering in
            ' the view still picks the right table row. Only a non-negative index is used.
            Dim index As Integer = gvTransactions.GetDataSourceRowIndex(gvTransactions.FocusedRowHandle)
            If index >= 0 Then
                _transaction = Me.TransactionList.Rows(index)
                ' The clicked row's client becomes the client to be charged, so later New buttons
                ' and the recent-list name use it. A DBNull reference clears the referenced
                ' client.
                Me._clientGUIDToBeCharged = Me._transaction("ClientGUID")

                If IsDBNull(Me._transaction("GLReferenceToClientGUID")) Then
                    _referencedClientGUID = Nothing
                Else
                    Me._referencedClientGUID = Me._transaction("GLReferenceToClientGUID")
                End If

                GetTransactionDetails()
                grdTransactions.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' For each editor: if it is visible, an enabled Save button means unsaved work; if it is
    ''' hidden, EditingRecord alone decides. So with one editor hidden and EditingRecord true, the
    ''' result is true.
    ''' </summary>
    Public Function UnsavedRecordInForm() As Boolean
        If ctlInvoice.Visible Then
            If ctlInvoice.btnSave.Enabled Then
                Return True
            End If
        Else
            If Me.EditingRecord Then
                Return True
            End If
        End If

        If ctlPayment.Visible Then
            If ctlPayment.btnSave.Enabled Then
                Return True
            End If
        Else
            If Me.EditingRecord Then
                Return True
            End If

        End If

        Return False

    End Function


    ''' <summary>
    ''' Draws each header's background through the painter with the caption blanked, then writes the
    ''' caption vertically without wrapping, ending in an ellipsis when too long. The graphics state
    ''' is saved and restored around this, and Handled stops the default header drawing.
    ''' </summary>
    Private Sub gvTransactions_CustomDrawColumnHeader(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.ColumnHeaderCustomDrawEventArgs) Handles gvTransactions.CustomDrawColumnHeader
        Dim r As System.Drawing.Rectangle = e.Info.CaptionRect
        e.Info.Caption = ""
        e.Painter.DrawObject(e.Info)
        If Not e.Column Is Nothing Then
            Dim state As Drawing.Drawing2D.GraphicsState = e.Graphics.Save()
            Using fmt As New System.Drawing.StringFormat()
                fmt.Trimming = StringTrimming.EllipsisCharacter
                fmt.FormatFlags = fmt.FormatFlags Or StringFormatFlags.NoWrap Or StringFormatFlags.DirectionVertical
                e.Graphics.DrawString(e.Column.Caption, e.Appearance.Font, e.Appearance.GetForeBrush(e.Cache), r, fmt)
            End Using
            e.Graphics.Restore(state)

        End If
        e.Handled = True
    End Sub

    Private Sub gvTransactions_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gvTransactions.CustomRowCellEdit
        ' Payment rows get the empty editor in the InvoicePrinted column, so only invoice rows
        ' show a printed value.
        If e.Column.FieldName = "InvoicePrinted" AndAlso CInt(gvTransactions.GetRowCellValue(e.RowHandle, colGLTransactionTypeID)) = CInt(TransactionType.Payment) Then
            e.RepositoryItem = emptyEditor
        End If
    End Sub

    Private Sub gvTransactions_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvTransactions.DataSourceChanged
        ' No balance is computed before a client is set.
        If ClientGUID = Guid.Empty Then
            Exit Sub
        End If

        CalculateBalance()

    End Sub

    ''' <summary>
    ''' Loads a record by GUID from outside the grid. For a linked client, an invoice shows the
    ''' clients on that invoice and a payment hides that panel.
    ''' </summary>
    Public Sub LoadTransaction(ByVal GLGUID As System.Guid, ByVal TransactionType As MPBF.TransactionType)
        ThirdPartyClientGUID = GLGUID

        Select Case TransactionType
            Case MPBF.TransactionType.Invoice
                ctlInvoice.LoadInvoice(GLGUID)
                If ClientEntryTypeID = MPPresenter.ApplicationEnums.ClientType.Client_LinkedToClient Then
                    grdThirdPartyInvoicesLayoutGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                End If
                If ClientEntryTypeID = MPPresenter.ApplicationEnums.ClientType.Client_LinkedToClient Then
                    GetThirdPartyClients(GLGUID, TransactionType)
                End If
                ControlVisibilty(False, True)
            Case MPBF.TransactionType.Payment
                ctlPayment.LoadPayment(GLGUID)
                If ClientEntryTypeID = MPPresenter.ApplicationEnums.ClientType.Client_LinkedToClient Then
                    grdThirdPartyInvoicesLayoutGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                End If
                ControlVisibilty(True, False)
        End Select

        GetThirdPartyClients(GLGUID, TransactionType)

    End Sub

    ''' <summary>
    ''' For a linked client, an invoice repopulates ThirdPartyClients, cleared first, with the
    ''' clients on that invoice, and any other type hides the panel. Every other client type shows
    ''' the panel titled for third-party invoices and does not change its data.
    ''' </summary>
    Private Sub GetThirdPartyClients(ByVal GLGUID As Guid, ByVal lTransactionType As MPBF.TransactionType)
        If ClientEntryTypeID = MPPresenter.ApplicationEnums.ClientType.Client_LinkedToClient Then
            If lTransactionType = TransactionType.Invoice Then
                grdThirdPartyInvoicesLayoutGroup.Text = "Clients listed in the Selected Invoice..."
                grdThirdPartyInvoicesLayoutGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                ThirdPartyClients = Nothing
                ThirdPartyClients = vwThirdPartyInvoiceClients.GetList(GLGUID)
            Else
                grdThirdPartyInvoicesLayoutGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If

        Else
            grdThirdPartyInvoicesLayoutGroup.Text = "Third Party Invoices that reference this Client..."
            grdThirdPartyInvoicesLayoutGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End If

    End Sub


    ''' <summary>
    ''' Requires _transaction to hold a row whose GLGUID and GLTransactionTypeID are not null, as
    ''' the casts below need.
    ''' </summary>
    Private Sub GetTransactionDetails()
        Dim GLGUID As System.Guid = CType(_transaction("GLGUID"), Guid)
        Dim TransactionType As MPBF.TransactionType = CType(_transaction("GLTransactionTypeID"), MPBF.TransactionType)

        Select Case TransactionType
            Case MPBF.TransactionType.Invoice
                ctlInvoice.LoadInvoice(GLGUID)
                ControlVisibilty(False, True)

            Case MPBF.TransactionType.Payment
                ctlPayment.LoadPayment(GLGUID)
                ControlVisibilty(True, False)

        End Select

        HighlightAssociatedTransactions(TransactionType, GLGUID)

        ' Builds the recent-list entry as GUID, a pipe, "ID - client name", two pipes, then the
        ' type name. For example, invoice 1042 for a client shown as Ann Lee gives "<guid>|1042 -
        ' Ann Lee||Invoice". Other types give an empty string and are not added.
        Dim sTransactionRecordAsString As String
        Select Case TransactionType
            Case MPBF.TransactionType.Invoice
                sTransactionRecordAsString = GLGUID.ToString & "|" & ctlInvoice.InvoiceIDTextEdit.Text & " - " & CStr(ddClient.GetDisplayValueByKeyValue(ClientGUID)) & "||" & TransactionType.ToString
            Case MPBF.TransactionType.Payment
                sTransactionRecordAsString = GLGUID.ToString & "|" & ctlPayment.PaymentIDTextEdit.Text & " - " & CStr(ddClient.GetDisplayValueByKeyValue(ClientGUID)) & "||" & TransactionType.ToString
            Case Else
                sTransactionRecordAsString = ""
        End Select

        If Not String.Empty.Equals(sTransactionRecordAsString) Then
            Dim MainForm As MainForm = DirectCast(My.Application.OpenForms("MainForm"), MainForm)
            MainForm.AddToMostRecentList(sTransactionRecordAsString, MainForm.arMRUTransactionList)
        End If

        GetThirdPartyClients(GLGUID, TransactionType)

    End Sub

    ''' <summary>
    ''' Works on the focused grid row. A negative handle or a missing data source stops it early. A
    ''' type ID other than Payment or Invoice leaves the local at the enum's default value.
    ''' </summary>
    Public Sub HighlightAssociatedTransactions()
        If gvTransactions.FocusedRowHandle < 0 Then
            Exit Sub
        End If

        If IsNothing(grdTransactions.DataSource) Then
            Exit Sub
        End If

        Dim row As System.Data.DataRow = gvTransactions.GetDataRow(gvTransactions.FocusedRowHandle)
        Dim TransactionType As TransactionType
        Select Case CInt(row("GLTransactionTypeID"))
            Case MPBF.TransactionType.Payment
                TransactionType = MPBF.TransactionType.Payment
            Case MPBF.TransactionType.Invoice
                TransactionType = MPBF.TransactionType.Invoice
        End Select
        Dim GLGUID As Guid = row("GLGUID")

        HighlightAssociatedTransactions(TransactionType, GLGUID)

    End Sub

    ''' <summary>
    ''' The type is recorded before the presenter check, so it stays current even when no presenter
    ''' exists yet.
    ''' </summary>
    Private Sub HighlightAssociatedTransactions(ByVal lTransactionType As TransactionType, ByVal lTransactionGUID As Guid)

        selectedTransactionType = lTransactionType
        If presenter Is Nothing Then
            Exit Sub
        End If

        dsAssociatedTransactions = presenter.GetAssociatedTransactions(lTransactionType, lTransactionGUID)


        Dim i As Integer = 0
        ' Each visible row is first reset to 0. It is then set to 1 when an associated payment row
        ' matches it: for a selected invoice by the payment's GLGUID, and for a selected payment
        ' by GLPaymentForGLGUID. The work grows with visible rows times associated rows.
        For i = 0 To gvTransactions.RowCount - 1
            gvTransactions.SetRowCellValue(gvTransactions.GetVisibleRowHandle(i), "LinkedTransaction", 0)

            For Each rowPayment As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow In dsAssociatedTransactions.GeneralLedgerPayment
                Select Case selectedTransactionType
                    Case TransactionType.Invoice
                        If Not rowPayment.IsGLGUIDNull Then
                            If rowPayment.GLGUID.Equals(Me.gvTransactions.GetRowCellValue(gvTransactions.GetVisibleRowHandle(i), "GLGUID")) Then
                                gvTransactions.SetRowCellValue(gvTransactions.GetVisibleRowHandle(i), colLinkedTransaction, 1)
                            End If
                        End If
                    Case TransactionType.Payment
                        If Not rowPayment.IsGLPaymentForGLGUIDNull Then
                            If rowPayment.GLPaymentForGLGUID.Equals(Me.gvTransactions.GetRowCellValue(gvTransactions.GetVisibleRowHandle(i), "GLGUID")) Then
                                gvTransactions.SetRowCellValue(gvTransactions.GetVisibleRowHandle(i), colLinkedTransaction, 1)
                            End If
                        End If
                End Select
            Next
        Next

        ' The focused row itself is always flagged, so the selected record stands out with its
        ' links.
        gvTransactions.SetFocusedRowCellValue("LinkedTransaction", 1)

    End Sub

    ''' <summary>
    ''' Adds invoice amounts and subtracts payment amounts over every table row, ignoring other
    ''' types. A DBNull amount is written back as 0, and a DBNull type as Invoice, in the table
    ''' itself.
    ''' </summary>
    Public Sub CalculateBalance()
        If TransactionList Is Nothing Then
            Exit Sub
        End If

        Dim OustandingBalanceTotal As Decimal

        Dim rowCount As Integer = TransactionList.Rows.Count()
        Dim row As DataRow
        Dim i As Integer
        For i = 0 To rowCount - 1
            row = TransactionList.Rows(i)
            If row Is Nothing Then Continue For
            If IsDBNull(row("GLAmount")) Then
                row("GLAmount") = 0
            End If
            If IsDBNull(row("GLTransactionTypeID")) Then
                row("GLTransactionTypeID") = MPBF.TransactionType.Invoice
            End If

            Select Case CInt(row("GLTransactionTypeID"))
                Case MPBF.TransactionType.Invoice
                    OustandingBalanceTotal += CDec(row("GLAmount"))
                Case MPBF.TransactionType.Payment
                    OustandingBalanceTotal -= CDec(row("GLAmount"))
            End Select
        Next

        ' A non-negative total is shown green. A negative total is shown red and made positive, so
        ' invoices of 50 and a payment of 80 show 30 on red. The "c" format follows the current
        ' culture's currency.
        Select Case True
            Case OustandingBalanceTotal >= 0
                Me.OustandingBalanceLabel.BackColor = System.Drawing.Color.Green
            Case Else
                Me.OustandingBalanceLabel.BackColor = System.Drawing.Color.Red
                OustandingBalanceTotal *= -1
        End Select

        Me.OustandingBalanceLabel.Text = Format(OustandingBalanceTotal, "c")


    End Sub

    ''' <summary>
    ''' Either editor may be Nothing and is then skipped. DoEvents processes pending window messages
    ''' so the switch is painted before the caller's next, possibly slow, step.
    ''' </summary>
    Private Sub ControlVisibilty(ByVal PaymentControlVisible As Boolean, ByVal InvoiceControlVisible As Boolean)
        If Not ctlPayment Is Nothing Then
            ctlPayment.Visible = PaymentControlVisible
        End If

        If Not ctlInvoice Is Nothing Then
            ctlInvoice.Visible = InvoiceControlVisible
        End If

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Expects at least two columns: the first is the stored value and the second the text shown.
    ''' </summary>
    Public WriteOnly Property TransactionTypeList As DataTable Implements MPPresenter.IInvoiceMaster.TransactionTypeList
        Set(ByVal value As DataTable)
            With ddTransactionType
                .DataSource = value
                .DisplayMember = value.Columns(1).ColumnName
                .ValueMember = value.Columns(0).ColumnName
            End With

        End Set
    End Property
#End Region

#Region "Modules Access"

    ''' <summary>
    ''' Walks the table rows in order, keeping a position count that grows for each non-Nothing row,
    ''' and focuses the grid row whose GLGUID matches. GetRowHandle turns that table position into
    ''' the view's row handle, so the match is found whatever the view's sort order. Nothing changes
    ''' when no row matches.
    ''' </summary>
    Public Sub GetTransactionByInvPayGUID(ByVal InvPayGUID As Guid)
        Dim CurrentRow As Integer = 0
        Dim rowView As DataRow
        Dim i As Integer
        Dim CountRows As Integer
        Dim intViewPosition As Integer = 0

        If IsNothing(TransactionList) Then
            Exit Sub
        End If

        CountRows = TransactionList.Rows.Count()

        For i = CurrentRow To CountRows - 1
            rowView = TransactionList.Rows(i)
            If rowView Is Nothing Then
                Continue For
            End If

            If Not IsDBNull(rowView("GLGUID")) Then

                If InvPayGUID.Equals(rowView("GLGUID")) Then
                    gvTransactions.FocusedRowHandle = gvTransactions.GetRowHandle(intViewPosition)
                    Exit For
                End If
            End If
            intViewPosition += 1
        Next i

    End Sub

#End Region

    Public Property AllowInvoiceItemPriceEdit() As Boolean Implements IInvoiceMaster.AllowInvoiceItemPriceEdit
        Get
            Return _allowInvoiceItemPriceEdit
        End Get
        Set(ByVal value As Boolean)
            _allowInvoiceItemPriceEdit = value
        End Set
    End Property

    Public Property ClientEntryTypeID() As MPPresenter.ApplicationEnums.ClientType Implements IInvoiceMaster.ClientEntryTypeID
        Get
            Return Me._clientEntryTypeID
        End Get
        Set(ByVal Value As MPPresenter.ApplicationEnums.ClientType)
            Me._clientEntryTypeID = Value
        End Set
    End Property

    ''' <summary>
    ''' ClientThirdPartyInvoices and ThirdPartyClients both bind grdThirdPartyInvoices, so whichever
    ''' was set last is what the grid shows.
    ''' </summary>
    Public Property ClientThirdPartyInvoices() As DevExpress.Xpo.XPView Implements IInvoiceMaster.ClientThirdPartyInvoices
        Get
            Return Me._clientThirdPartyInvoices
        End Get
        Set(ByVal value As DevExpress.Xpo.XPView)
            Me._clientThirdPartyInvoices = value
            grdThirdPartyInvoices.DataSource = _clientThirdPartyInvoices
        End Set
    End Property


    Public Property ThirdPartyClients() As DevExpress.Xpo.XPView Implements IInvoiceMaster.ThirdPartyClients
        Get
            Return Me._thirdPartyClients
        End Get
        Set(ByVal value As DevExpress.Xpo.XPView)
            Me._thirdPartyClients = value
            Me.grdThirdPartyInvoices.DataSource = _thirdPartyClients
        End Set
    End Property

    ''' <summary>
    ''' Requires the parent form to be an InvoiceMasterForm. In ThirdParty mode it opens the focused
    ''' invoice by name and GLGUID; otherwise it opens the focused linked client by its GUID.
    ''' </summary>
    Private Sub InvoiceIDHyperLinkEdit_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles InvoiceIDHyperLinkEdit.OpenLink
        If Me.ClientEntryTypeID = MPPresenter.ApplicationEnums.ClientType.ThirdParty Then
            Dim MainForm As InvoiceMasterForm = DirectCast(Me.ParentForm, InvoiceMasterForm)
            MainForm.LoadGLRecord(gvThirdPartyInvoices.GetFocusedRowCellValue(colTPName), gvThirdPartyInvoices.GetFocusedRowCellValue(colTPGLGUID), MPBF.TransactionType.Invoice)

        Else
            Dim MainForm As InvoiceMasterForm = DirectCast(Me.ParentForm, InvoiceMasterForm)
            MainForm.LoadGLRecord(gvLinkedClients.GetFocusedRowCellValue(colLCClientGUID))

        End If
    End Sub

    Private Sub gvTransactions_RowStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles gvTransactions.RowStyle
        ' A bold font is built once for the focused row and reused.
        If e.RowHandle = Me.gvTransactions.FocusedRowHandle Then
            ' The bold font is copied from the first focused row's font, so later changes to the
            ' appearance font do not reach it.
            Dim fnt As Font = e.Appearance.Font
            If _focusedRowFont Is Nothing Then
                _focusedRowFont = New Font(fnt, FontStyle.Bold)
            End If
            e.Appearance.Font = _focusedRowFont
        End If

    End Sub

    ''' <summary>
    ''' Releases the cached bold font, which this control owns, and clears the field so it cannot be
    ''' disposed twice.
    ''' </summary>
    Private Sub InvoiceMasterView_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If _focusedRowFont IsNot Nothing Then
            _focusedRowFont.Dispose()
            _focusedRowFont = Nothing
        End If
    End Sub

End Class
