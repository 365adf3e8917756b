' Creates new invoices, either blank for a client or from an appointment, and can add an
' appointment to an invoice that is still open. It also e-mails an invoice as a PDF. Each
' new-invoice path detaches event handlers, resets the invoice state, builds a fresh
' InvoicePresenter over this view, asks it to create the invoice, then saves it and reattaches the
' handlers. The presenter reads and writes the view through the IInvoice properties here, and the
' entry type is held on the parent InvoiceMasterView. Grid edits to an item's price, discount,
' tax, quantity or nett price go through the presenter and are saved at once.
#Region " Imports "
Imports DevExpress.XtraReports.UI
Imports System.IO
#End Region

Partial Public Class InvoiceView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements MPPresenter.IInvoice

#Region " Interfaces / Implements "
#End Region

#Region " Controls "
#End Region

#Region " Declarations "
    ''' <summary>
    ''' Set for each new invoice: a client's invoice takes the application's PaymentAutoGenerate
    ''' setting, and a third party's is always False.
    ''' </summary>
    Private _autoGeneratePayment As Boolean = False
    ''' <summary>
    ''' Both new-invoice paths set this to True; nothing shown here sets it back to False.
    ''' </summary>
    Public InvoiceIsNew As Boolean = False
    Private regKeyInvoiceLayout As String = "Software\symeLin\vellaLix\layouts\InvoiceLayout"
    Private TemplateFile As String = "Default"
#End Region

#Region " Properties "
    ''' <summary>
    ''' SendEmailWithInvoice fills Recipients, EmailSubject and FileAttachment before
    ''' presenter.EMailInvoice runs; the presenter was built over this view as IInvoice, so these
    ''' properties are how the e-mail details reach it.
    ''' </summary>
    Public Property Recipients() As String() Implements MPPresenter.IInvoice.Recipients
        Get
            Return _recipients
        End Get
        Set(ByVal value As String())
            _recipients = value
        End Set
    End Property

    Public Property EmailSubject() As String Implements MPPresenter.IInvoice.EmailSubject
        Get
            Return _emailSubject
        End Get
        Set(ByVal value As String)
            _emailSubject = value
        End Set
    End Property

    Public Property FileAttachment() As String Implements MPPresenter.IInvoice.FileAttachment
        Get
            Return _fileAttachment
        End Get
        Set(ByVal value As String)
            _fileAttachment = value
        End Set
    End Property

    ''' <summary>
    ''' A client to be charged is required, because the e-mail is recorded against that client. Once
    ''' the details dialog is confirmed, the invoice is processed, exported to a temp PDF named from
    ''' the subject, and only then sent. A cancel from ProcessInvoice or a failed export stops
    ''' before sending and shows no message.
    ''' </summary>
    Private Sub SendEmailWithInvoice()

        If Me.ClientGUIDToBeCharged = Guid.Empty OrElse Me.ClientGUIDToBeCharged = Guid.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show("An email can be to a Client OR any other Recipient, however," & vbNewLine & _
                                                       "a Client must be selected (email details will be saved against the selected Client Record)", "No Client Selected", _
                                                       MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim HasEMailAddress As Boolean = presenter.ClientHasEMailAddress
        Using frmEmailDetails As New EmailDetails("Client Invoice", HasEMailAddress, True, True, Me.ClientGUIDToBeCharged, True)
        frmEmailDetails.StartPosition = FormStartPosition.CenterParent

        If frmEmailDetails.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Try
                ' Finally closes the wait dialog opened here, and Finally also runs on the Exit
                ' Sub and Exit Try paths below, so no path leaves the dialog open.
                MainForm.ShowNewWaitDialog("E-mailing invoice...")
                _emailSubject = frmEmailDetails.txtSubject.Text
                _recipients = frmEmailDetails.Recipients
                Dim sendToClient As Boolean = frmEmailDetails.chkSendToClient.Checked
                Dim MessageBody As String
                _fileAttachment = ""

                MessageBody = frmEmailDetails.MessageBody
                ' The file name comes from the subject with spaces and characters not allowed in
                ' file names turned into underscores. For
                ' example, the subject "Invoice 42" gives Temp\Invoice_42.pdf.
                _fileAttachment = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, String.Format("{0}.pdf", String.Join("_", _emailSubject.Split(IO.Path.GetInvalidFileNameChars())).Replace(" ", "_")))

                Dim cancelled As Boolean

                ' ProcessInvoice must run before the export; when it reports cancelled, nothing is
                ' exported or sent.
                ProcessInvoice(cancelled)

                If cancelled Then
                    Exit Sub
                End If

                ' ExportInvoice writes to the temp path built above. A False result ends the
                ' method silently, and Finally still closes the wait dialog.
                If Not InvoicePrint.ExportInvoice(_fileAttachment) Then
                    Exit Sub
                End If

                ' Sending needs at least one target: either the send-to-client box is ticked or
                ' one or more recipients were entered. For example, with the box unticked and no
                ' recipients, the user is told the message was cancelled and the success message
                ' is skipped.
                If sendToClient OrElse (_recipients.Length > 0) Then
                    presenter.EMailInvoice(MessageBody, clientGUIDToBeCharged, frmEmailDetails.AttachmentList, sendToClient, My.Application.LANNEVEL)
                Else
                    MainForm.HideNewWaitDialog()
                    DevExpress.XtraEditors.XtraMessageBox.Show("No Recipients entered - Message Cancelled.", "Cancelled", MessageBoxButtons.OK, _
                                                               MessageBoxIcon.Information)
                    Exit Try
                End If


                MainForm.HideNewWaitDialog()

                DevExpress.XtraEditors.XtraMessageBox.Show("Email successfully Sent", "vellaLix", MessageBoxButtons.OK)

            Catch ex As Exception
                ' Any exception from processing, export or sending ends here and shows its
                ' message; DoEvents lets pending window messages run after the wait dialog is
                ' hidden and before the message box opens.
                MainForm.HideNewWaitDialog()
                Application.DoEvents()
                DevExpress.XtraEditors.XtraMessageBox.Show("ERROR: " & ex.Message, "E-mail Not Sent", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                MainForm.HideNewWaitDialog()
            End Try
        End If
        End Using

    End Sub

#End Region

#Region " Initialise "
    ''' <summary>
    ''' Keeps the parent master view, which supplies the client GUIDs, entry type, transaction list
    ''' and price-edit permission used below.
    ''' </summary>
    Sub New(ByVal ParentView As InvoiceMasterView)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _parentView = ParentView

    End Sub
#End Region


#Region " Functions "

    ''' <summary>
    ''' Starts a blank invoice for the given client: clears the current invoice, chooses the
    ''' location, has the presenter create the invoice record, and saves it. Returns the new invoice
    ''' ID, or -1 when the presenter could not create one, in which case nothing is saved.
    ''' </summary>
    Public Function AddNewInvoice(ByVal lClientGUIDToBeCharged As Guid, ByVal lReferencedClientGUID As Guid, ByVal lAmountToBeCharged As Decimal) As Integer

        ' There is no early return, so the handlers detached here are always reattached by
        ' AddHandlers near the end.
        RemoveHandlers()

        InvoiceIsNew = True
        _invoice = Nothing
        _invoiceID = 0
        _clientGUIDToBeCharged = lClientGUIDToBeCharged
        _referencedClientGUID = lReferencedClientGUID
        _transactionTypeID = MPBF.TransactionType.Invoice

        ' ClientEntryTypeID comes from the parent view; any other entry type leaves
        ' AutoGeneratePayment unchanged.
        Select Case Me.ClientEntryTypeID
            Case MPPresenter.ApplicationEnums.ClientType.Client
                AutoGeneratePayment = My.Application.LANNEVEL.PaymentAutoGenerate()
            Case MPPresenter.ApplicationEnums.ClientType.ThirdParty
                AutoGeneratePayment = False
        End Select

        ' Each new invoice gets a fresh presenter, and that presenter works on this view through
        ' IInvoice.
        presenter = New MPPresenter.InvoicePresenter(Me)

        ' With per-location invoice numbering the user picks a location from a dialog; otherwise
        ' the user's current location is used.
        If presenter.InvoiceNumberingPerLocation Then
            LocationID = Me.GetLocation
        Else
            LocationID = My.Application.LANNEVEL.UserCurrentLocation
        End If

        _invoiceID = presenter.CreateNewInvoice(LocationID, My.Application.LANNEVEL)

        ' -1 is the failure value from CreateNewInvoice; only a created invoice is saved and made
        ' editable.
        If _invoiceID <> -1 Then
            Me.SaveInvoice(False)
            Me.SetReadOnly = False    'All new Invoices are NOT ReadOnly (in case the user came here having selected a Reversed Invoice for viewing).
        End If

        ' Whether item sell prices can be edited in the grid follows the parent view's setting,
        ' applied again for each new invoice.
        colInvoiceItemSellPrice.OptionsColumn.AllowEdit = _parentView.AllowInvoiceItemPriceEdit

        AddHandlers()

        Return _invoiceID

    End Function

    ''' <summary>
    ''' Shows the location picker modally; a LocationID of -1 from it falls back to the user's
    ''' current location.
    ''' </summary>
    Private Function GetLocation() As Integer
        Using frmLocationSelector As New InvoiceLocationSelector(LocationList)
        frmLocationSelector.StartPosition = FormStartPosition.CenterScreen
        frmLocationSelector.ShowDialog()

        If frmLocationSelector.LocationID = -1 Then
            Return My.Application.LANNEVEL.UserCurrentLocation
        End If

        Return frmLocationSelector.LocationID
        End Using
    End Function

    ''' <summary>
    ''' Bills one appointment. If the client or third party already has an open invoice and the user
    ''' answers Yes, that invoice is loaded, the appointment added as an item, totals recalculated
    ''' and saved, and its GLID returned. Otherwise a new appointment invoice is created.
    ''' </summary>
    Public Function AddNewInvoice(ByVal Appointment As MPBF.AppointmentsDataSet.AppointmentsRow) As Integer

        Dim strOpenInvoice, strMultiple As String
        Dim InvoiceStatusSelector As System.Windows.Forms.DialogResult

        ' The appointment's LabelID becomes the invoice location.
        Me.LocationID = Appointment.LabelID

        ' False makes the search use the parent view's loaded transactions instead of refilling
        ' them from the database.
        Dim OpenInvoiceGUID As Guid = GetOpenInvoiceGuid(Me.ClientEntryTypeID, _parentView.ClientGUID, _parentView.ReferencedClientGUID, False)
        ' An empty GUID from the search means no open invoice, so the prompt is skipped and a new
        ' invoice is made.
        If OpenInvoiceGUID <> Nothing Then
            If Not Guid.Empty.Equals(OpenInvoiceGUID) Then
                strOpenInvoice = String.Empty
                Select Case ClientEntryTypeID
                    Case MPPresenter.ApplicationEnums.ClientType.Client
                        strOpenInvoice = "This client has an existing 'Open' Invoice.  Do you want to add this Appointment to that Invoice?"
                    Case MPPresenter.ApplicationEnums.ClientType.ThirdParty

                        ' The prompt wording depends on the MultipleClientsPerInvoice option,
                        ' compared in lower case, with a missing value treated as "false". For
                        ' example, "TRUE" lowers to "true", so the prompt leaves out "for the
                        ' selected Client".
                        strMultiple = MPLicense.Config.getDBOptionValue("MultipleClientsPerInvoice")
                        If IsNothing(strMultiple) Then
                            strMultiple = "false"
                        End If
                        If strMultiple.ToLower = "false" Then
                            strOpenInvoice = "This Third Party has an existing 'Open' Invoice for the selected Client.  Do you want to add this Appointment to that Invoice?"
                        Else
                            strOpenInvoice = "This Third Party has an existing 'Open' Invoice.  Do you want to add this Appointment to that Invoice?"
                        End If

                End Select

                InvoiceStatusSelector = DevExpress.XtraEditors.XtraMessageBox.Show(strOpenInvoice & vbCrLf & vbCrLf & _
                                                                                       "Click Yes to add the Appointment to the existing Invoice." & vbCrLf & _
                                                                                       "Click No to create a New Invoice.", _
                                                                                       "Open Invoice found", _
                                                                                       MessageBoxButtons.YesNo, _
                                                                                       MessageBoxIcon.Question)


                ' Answering No falls through to creating a new invoice.
                If InvoiceStatusSelector = System.Windows.Forms.DialogResult.Yes Then
                    LoadInvoice(OpenInvoiceGUID)
                    Me.ReferencedClientGUID = _parentView.ReferencedClientGUID
                    ' The amount passed is -1, the same value the new appointment invoice below
                    ' receives.
                    presenter.AddInvoiceItem(Appointment.AppointmentGUID, Appointment.AppointmentItemGUID, -1)
                    Me.RecalculateBillToAmounts()
                    ' The ID returned on this path is the existing invoice's GLID, not a newly
                    ' created one.
                    _invoiceID = Me.Invoice.GLID
                    Me.SaveInvoice(False)
                    Return _invoiceID
                End If
            End If
        End If


        ' A normal appointment invoice passes -1 as the amount; AddNewPartialInvoice passes its
        ' real amount instead.
        Return InitialiseNewAppointmentInvoice(_parentView.ClientGUID, _parentView.ReferencedClientGUID, -1, Appointment)

    End Function

    ''' <summary>
    ''' Bills part of an appointment to a third party for a given amount. The appointment is fetched
    ''' by GUID and its first row is used, so the GUID must match an existing appointment.
    ''' </summary>
    Public Function AddNewPartialInvoice(ByVal lAppointmentGUID As Guid, ByVal lThirdPartyGUIDToBeCharged As Guid, ByVal lReferencedClientGUID As Guid, ByVal lAmountToBeCharged As Decimal) As Integer

        Dim dsAppts As New MPBF.AppointmentsDataSet
        Dim daAppts As MPBF.IAppointmentsDataAdapter1 = MPBF.DataReaderFactory.GetAppointmentsDataAdapter
        daAppts.FillByAppointmentGUID(dsAppts, lAppointmentGUID)
        Dim Appointment As MPBF.AppointmentsDataSet.AppointmentsRow

        Appointment = dsAppts.Appointments(0)

        Me.LocationID = Appointment.LabelID
        ' This setter writes the parent view's entry type, so the parent view reports third party
        ' from here on, and the shared setup below reads it.
        Me.ClientEntryTypeID = MPPresenter.ApplicationEnums.ClientType.ThirdParty
        _transactionTypeID = MPBF.TransactionType.Invoice

        Return InitialiseNewAppointmentInvoice(lThirdPartyGUIDToBeCharged, lReferencedClientGUID, lAmountToBeCharged, Appointment)

    End Function
    ''' <summary>
    ''' Shared by both appointment paths. It resets state, creates the invoice from the appointment
    ''' through a fresh presenter, and saves it when the returned ID is above zero. A wait dialog
    ''' and the main form's status bar show progress, and the status text goes back to "Ready..."
    ''' whether or not an invoice was made.
    ''' </summary>
    Private Function InitialiseNewAppointmentInvoice(ByVal lGUIDToBeCharged As Guid, ByVal lReferencedClientGUID As Guid, ByVal lAmountToBeCharged As Decimal, ByVal _appt As MPBF.AppointmentsDataSet.AppointmentsRow) As Integer

        RemoveHandlers()
        InvoiceIsNew = True
        MainForm.ShowNewWaitDialog("Creating Invoice...")
        _invoiceID = 0
        _clientGUIDToBeCharged = lGUIDToBeCharged
        _referencedClientGUID = lReferencedClientGUID

        Select Case Me.ClientEntryTypeID
            Case MPPresenter.ApplicationEnums.ClientType.Client
                AutoGeneratePayment = My.Application.LANNEVEL.PaymentAutoGenerate()
            Case MPPresenter.ApplicationEnums.ClientType.ThirdParty
                AutoGeneratePayment = False
        End Select

        presenter = New MPPresenter.InvoicePresenter(Me)

        _invoiceID = presenter.CreateNewAppointmentInvoice(_appt, My.Application.LANNEVEL, lAmountToBeCharged)

        ' Any ID of zero or below counts as failure here, where AddNewInvoice tests only for -1.
        If _invoiceID > 0 Then
            SetReadOnly = False
            ' The status bar is reached through the open form named MainForm, so that form must be
            ' open when this runs.
            CType(CType(My.Application.OpenForms.Item("MainForm"), MainForm).statBarLeft, DevExpress.XtraBars.BarItem).Caption = "Saving Invoice..."
            SaveInvoice(False)
        End If

        colInvoiceItemSellPrice.OptionsColumn.AllowEdit = _parentView.AllowInvoiceItemPriceEdit
        AddHandlers()
        MainForm.HideNewWaitDialog()
        CType(CType(My.Application.OpenForms.Item("MainForm"), MainForm).statBarLeft, DevExpress.XtraBars.BarItem).Caption = "Ready..."
        Return _invoiceID

    End Function

    ''' <summary>
    ''' Chooses the search by entry type; for any other type the default value, an empty GUID, is
    ''' returned.
    ''' </summary>
    Private Function GetOpenInvoiceGuid(ByVal lClientEntryTypeID As MPPresenter.ApplicationEnums.ClientType, ByVal lClientGuidToBeCharged As Guid, ByVal lReferencedClientGUID As Guid, ByVal SplitInvoiceProcess As Boolean) As Guid
        Dim ReturnValue As Guid

        Select Case lClientEntryTypeID
            Case MPPresenter.ApplicationEnums.ClientType.Client
                ReturnValue = OpenClientInvoiceGuid()
            Case MPPresenter.ApplicationEnums.ClientType.ThirdParty
                ReturnValue = OpenThirdPartyInvoiceGUID(lClientGuidToBeCharged, lReferencedClientGUID, SplitInvoiceProcess)
        End Select

        Return ReturnValue

    End Function
    ''' <summary>
    ''' Returns the GLGUID of the first transaction in the parent view's list whose InvoiceStatus is
    ''' 1. If the list is missing or has no such row, an empty GUID is returned.
    ''' </summary>
    Private Function OpenClientInvoiceGuid() As Guid
        Dim ReturnValue As Guid

        Dim Transactions As DataTable = _parentView.TransactionList

        If IsNothing(Transactions) Then
            Return ReturnValue
        End If

        For Each rTransaction As DataRow In Transactions.Rows
            If Not IsDBNull(rTransaction.Item("InvoiceStatus")) Then
                ' Equals compares boxed values, so only an Int32 value of 1 matches; a status of 1
                ' held as another numeric type would not.
                If rTransaction.Item("InvoiceStatus").Equals(Convert.ToInt32(1)) Then   'Invoice is still open for posting to.
                    Return rTransaction.Item("GLGUID")
                End If
            End If
        Next

        Return ReturnValue
    End Function

    ''' <summary>
    ''' With SplitInvoiceProcess, the ledger for the charged client is read fresh from the database;
    ''' otherwise the parent view's list is used. If multiple clients per invoice are allowed, the
    ''' first open invoice is returned. If not, an open invoice counts only when it already holds
    ''' items for this client and referenced client.
    ''' </summary>
    Private Function OpenThirdPartyInvoiceGUID(ByVal lClientGUIDToBeCharged As Guid, ByVal lReferencedClientGUID As Guid, ByVal SplitInvoiceProcess As Boolean) As Guid
        Dim ReturnValue As Guid
        Dim VW As DevExpress.Xpo.XPView
        Dim Transactions As DataTable

        If SplitInvoiceProcess Then
            Dim daGL As MPBF.IdpTransactionsByClientGUIDDataAdapter = MPBF.DataAdapterFactory.GetdpTransactionsByClientGUIDDataAdapter
            Dim dsGL As New MPBF.dpTransactionsByClientGUIDDataSet

            daGL.Fill(dsGL, lClientGUIDToBeCharged)
            Transactions = dsGL.GeneralLedger
        Else
            Transactions = _parentView.TransactionList
        End If
        Dim rTransaction As DataRow

        Dim strMultiple As String = MPLicense.Config.getDBOptionValue("MultipleClientsPerInvoice")
        ' Here an empty value also counts as "false"; the test below lowers the case, so "True"
        ' turns sharing on.
        If IsNothing(strMultiple) OrElse strMultiple.Equals(String.Empty) Then
            strMultiple = "false"
        End If


        If Not IsNothing(Transactions) Then
            For Each rTransaction In Transactions.Rows
                If Not IsDBNull(rTransaction.Item("InvoiceStatus")) Then
                    If rTransaction.Item("InvoiceStatus").Equals(Convert.ToInt32(1)) Then   'Invoice is still open for posting to.
                        If strMultiple.ToLower = "true" Then    'Multiple Clients allowed for 3rd Part Invoices
                            Return rTransaction.Item("GLGUID")
                        Else
                            ' A non-empty view means this open invoice already has items for the
                            ' same client and referenced client.
                            VW = vellaLix.Data.vwGLInvoicesItemsByReferencedGLGUID_ClientGUID.GetList(rTransaction.Item("GLGUID"), lClientGUIDToBeCharged, lReferencedClientGUID)
                            If VW.Count > 0 Then
                                Return rTransaction.Item("GLGUID")
                            End If
                        End If
                    End If
                End If
            Next
        End If

        Return ReturnValue
    End Function

#End Region

#Region " Properties "

    ''' <summary>
    ''' Binding is suspended while the data source is swapped and resumed afterwards, so bound
    ''' controls see only the new list.
    ''' </summary>
    Public Property ItemList() As MPBF.dpSaleableItemsDataSet Implements MPPresenter.IInvoice.ItemList
        Set(ByVal value As MPBF.dpSaleableItemsDataSet)
            _itemList = value
            Me.ItemsBindingSource.SuspendBinding()
            Me.ItemsBindingSource.DataSource = value
            Me.ItemsBindingSource.ResumeBinding()
        End Set
        Get
            Return _itemList
        End Get
    End Property

    Public Property ClientGUIDToBeCharged() As System.Guid Implements MPPresenter.IInvoice.ClientGUIDToBeCharged
        Get
            Return _clientGUIDToBeCharged
        End Get
        Set(ByVal Value As System.Guid)
            _clientGUIDToBeCharged = Value
        End Set
    End Property

    Public ReadOnly Property CurrentUser() As Integer Implements MPPresenter.IInvoice.CurrentUser
        Get
            Return My.Application.UserID
        End Get
    End Property

    ''' <summary>
    ''' Reading returns the presenter's data set. Writing rebinds the invoice and item sources, and
    ''' when the data set has a ledger row, it makes the first invoice and first item current.
    ''' </summary>
    Public Property InvoiceDetails() As MPBF.InvoiceDetailsDataSet Implements MPPresenter.IInvoice.InvoiceDetails
        Get
            Return presenter.InvoiceDetails
        End Get

        Set(ByVal value As MPBF.InvoiceDetailsDataSet)
            ' Mono's items source, joined by its relation, reads the invoices' current row while the source
            ' is swapped, before the position of a list left empty (a deleted invoice) is set again.
            Me.InvoicesItemsBindingSource.DataMember = String.Empty
            Me.InvoicesBindingSource.DataSource = value
            ' Mono's BindingSource drops the items' relation member when the invoices' source is swapped.
            Me.InvoicesItemsBindingSource.DataMember = "GeneralLedger_InvoicesItems"

            ' With no ledger rows, Invoice and InvoiceItem keep their previous values and the
            ' position is not reset.
            If value.GeneralLedger.Count > 0 Then
                Invoice = value.GeneralLedger(0)
                If value.InvoicesItems.Rows.Count > 0 Then
                    InvoiceItem = value.InvoicesItems(0)
                Else
                    InvoiceItem = Nothing
                End If

                cm.Position = 0

            End If

            ' Refreshes the controls bound to the current invoice row, including when the data set
            ' is empty.
            Me.InvoicesBindingSource.ResetCurrentItem()
        End Set
    End Property
#End Region

#Region " Col Value Changed handlers "
    ''' <summary>
    ''' Each edit to sell price, discount, tax amount or quantity is committed and saved at once
    ''' with UpdateInvoiceItem(False). An edit to the nett price column uses True instead.
    ''' </summary>
    Private Sub gvInvoiceItems_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvInvoiceItems.CellValueChanged

        If e.Column Is colInvoiceItemSellPrice Or e.Column Is colItemDiscount Or e.Column Is colItemGSTAmount Or e.Column Is colItemQuantity Then
            ' EndEdit pushes pending edits into the data rows before the presenter reads them.
            Me.InvoicesBindingSource.EndEdit()
            Me.InvoicesItemsBindingSource.EndEdit()

            ' The grid's row handle can differ from the data order when the grid is sorted or
            ' grouped, so it is mapped to the data source index first.
            Me.InvoiceItem = Me.InvoiceDetails.InvoicesItems(gvInvoiceItems.GetDataSourceRowIndex(Me.gvInvoiceItems.FocusedRowHandle))
            presenter.ItemGUID = Me.gvInvoiceItems.GetFocusedRowCellValue(colItemGUID)
            presenter.UpdateInvoiceItem(False)

            presenter.SaveInvoice()

        ElseIf e.Column Is colItemNettPrice Then
            Me.InvoicesBindingSource.EndEdit()
            Me.InvoicesItemsBindingSource.EndEdit()
            Me.InvoiceItem = Me.InvoiceDetails.InvoicesItems(gvInvoiceItems.GetDataSourceRowIndex(Me.gvInvoiceItems.FocusedRowHandle))
            presenter.ItemGUID = Me.gvInvoiceItems.GetFocusedRowCellValue(colItemGUID)
            presenter.UpdateInvoiceItem(True)

            presenter.SaveInvoice()
        End If
    End Sub

#End Region

#Region " Properties "

    Public Property Invoice() As MPBF.InvoiceDetailsDataSet.GeneralLedgerRow Implements MPPresenter.IInvoice.Invoice
        Get
            Return _invoice
        End Get
        Set(ByVal value As MPBF.InvoiceDetailsDataSet.GeneralLedgerRow)
            _invoice = value
        End Set
    End Property

    Public Property InvoiceItem() As MPBF.InvoiceDetailsDataSet.InvoicesItemsRow Implements MPPresenter.IInvoice.InvoiceItem
        Get
            Return _invoiceItem
        End Get
        Set(ByVal value As MPBF.InvoiceDetailsDataSet.InvoicesItemsRow)
            _invoiceItem = value
        End Set
    End Property

    Public Property TransactionTypeID() As Integer Implements MPPresenter.IInvoice.TransactionTypeID
        Get
            Return _transactionTypeID
        End Get
        Set(ByVal Value As Integer)
            _transactionTypeID = Value
        End Set
    End Property

    Public Property ReferencedClientGUID() As Guid Implements MPPresenter.IInvoice.ReferencedClientGUID
        Get
            Return _referencedClientGUID
        End Get
        Set(ByVal Value As Guid)
            _referencedClientGUID = Value
        End Set
    End Property

    ''' <summary>
    ''' The entry type is the parent view's, so a new invoice takes the type of the client shown.
    ''' </summary>
    Public Property ClientEntryTypeID() As MPPresenter.ApplicationEnums.ClientType Implements MPPresenter.IInvoice.ClientEntryTypeID
        Get
            Return _parentView.ClientEntryTypeID
        End Get
        Set(ByVal Value As MPPresenter.ApplicationEnums.ClientType)
            _parentView.ClientEntryTypeID = Value
        End Set
    End Property

    Public Property AutoGeneratePayment() As Boolean Implements MPPresenter.IInvoice.AutoGeneratePayment
        Get
            Return _autoGeneratePayment
        End Get
        Set(ByVal Value As Boolean)
            _autoGeneratePayment = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting the list also binds the appointment drop-down column to its Appointments table.
    ''' </summary>
    Public Property AppointmentList() As MPBF.dpClientAppointmentsDataSet Implements MPPresenter.IInvoice.AppointmentList
        Get
            Return _appointmentList
        End Get
        Set(ByVal Value As MPBF.dpClientAppointmentsDataSet)
            _appointmentList = Value
            ' The item grid's appointment column shows the date of each item's appointment.
            ddAppointmentDate.DataSource = Value.Appointments
        End Set
    End Property


#End Region



End Class
