Imports System.Data.SqlClient
Imports vellaLix.Lib.RTF_Lib
Imports System.Drawing
Imports vellaLix.MPBF
Imports System.Data.SqlTypes
Imports vellaLix.Data
Imports MPLicense
Imports DevExpress.XtraSplashScreen
Imports ICSharpCode.SharpZipLib.Zip
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering

''' <summary>
''' Almost every method reads GeneralLedger(0) of the invoice-details dataset, so an instance works
''' on a single invoice header at a time.
''' </summary>
<Serializable()> Public Class InvoicePresenter

#Region " Local private fields"
    Private _itemList As MPBF.dpSaleableItemsDataSet
    Private _invoiceDetails As New MPBF.InvoiceDetailsDataSet
    ''' <summary>
    ''' Set where the field is declared, so the GUID-only constructor, which bypasses the private
    ''' constructor, still has an adapter for loading and saving.
    ''' </summary>
    Private _invoiceDetailsAdapter As MPBF.IInvoiceDetailsDataAdapter1 = DataReaderFactory.GetInvoiceDetailsDataAdapter
    Private _userList As MPBF.dpUserListDataSet
    Private _clientList As MPBF.dpClientListDataSet
    Private _paymentTypesList As MPBF.PaymentTypesDataSet
    Private _appointmentList As MPBF.dpClientAppointmentsDataSet
    ''' <summary>
    ''' Left as Nothing by the GUID-only constructor. In that mode only members that do not touch
    ''' the view, such as DeleteInvoice, can run.
    ''' </summary>
    Private _view As IInvoice
    Private _thirdPartyList As MPBF.dpClientListDataSet
    ''' <summary>
    ''' Picks the per-location counter in IncrementNextGLID and ResetNextIDNumberOnDeletion. It is
    ''' set by the Create methods, LoadInvoice, DeleteInvoice and the GUID constructor, and stays 0
    ''' when the row's location is null.
    ''' </summary>
    Private _locationID As Integer
    Private _eMailAddress As LumiSoft.Net.Mime.MailboxAddressCollection
    Private _smtpServer As String
    Private _smtpSendFromName As String
    Private _smtpSendFromAddress As String
    Private _daClients As MPBF.IdpClientListDataAdapter
    ''' <summary>
    ''' Unit of work that ClientHasEMailAddress and GetClientEmailAddress use to query Email
    ''' objects.
    ''' </summary>
    Private _session As DevExpress.Xpo.UnitOfWork
    Private _appointmentGUID As System.Guid
    Private _item As MPBF.dpSaleableItemsDataSet.ItemsRow
    ''' <summary>
    ''' Key read by GetItemDetails. The item fields below hold that item's price, GST flags, code
    ''' and built description until the next lookup.
    ''' </summary>
    Private _itemGUID As System.Guid
    Private _ItemSellPrice As Decimal
    ''' <summary>
    ''' Cache behind ClientPreferredPaymentTypeGUID. An empty value makes the getter query the
    ''' client record again.
    ''' </summary>
    Private _clientPreferredPaymentTypeGUID As System.Guid
    Private _itemGSTApplicable As Boolean
    Private _ItemPriceIncludesGST As Boolean
    Private _invoiceItemCode As String
    Private _invoiceItemDescription As String
    ''' <summary>
    ''' Payment-link rows whose GLPaymentForGLGUID is the current invoice. PaymentRecordsForInvoice
    ''' fills them and RemovePayment walks them.
    ''' </summary>
    Private _payDS As GeneralLedgerPaymentDataSet
    Private _invoiceGUID As System.Guid ' Copy of GLGUID
    ''' <summary>
    ''' Header row of the invoice being worked on. It is either loaded from the database or created
    ''' with NewGeneralLedgerRow and added to _invoiceDetails.
    ''' </summary>
    Private _invoiceRow As MPBF.InvoiceDetailsDataSet.GeneralLedgerRow
    ''' <summary>
    ''' Invoice number allocated by GetInvoiceID. It is written into GLID and used as the base when
    ''' advancing or rewinding the counter.
    ''' </summary>
    Private _invoiceID As Integer
    Private _invoiceDA As MPBF.IGeneralLedgerDataAdapter1
#End Region

    ''' <summary>
    ''' Starts with empty datasets and hands them to the private constructor, which fills them and
    ''' pushes them onto the view.
    ''' </summary>
    Public Sub New(ByVal view As IInvoice)
        Me.New(view, New MPBF.InvoiceDetailsDataSet, New MPBF.dpSaleableItemsDataSet, New MPBF.dpUserListDataSet, New MPBF.dpClientListDataSet, New MPBF.PaymentTypesDataSet, New MPBF.dpClientListDataSet, New MPBF.dpClientAppointmentsDataSet)
    End Sub

    ''' <summary>
    ''' Replacing the unit of work changes which data layer the email lookups query.
    ''' </summary>
    Public Property Session() As DevExpress.Xpo.UnitOfWork
        Get
            Return _session
        End Get
        Set(ByVal value As DevExpress.Xpo.UnitOfWork)
            _session = value
        End Set
    End Property


    ''' <summary>
    ''' Loads an existing invoice without a view, lookups or session. The GUID must match a row,
    ''' because GeneralLedger(0) is read without a count check. _invoiceGUID is not set here;
    ''' DeleteInvoice copies it from the row itself.
    ''' </summary>
    Public Sub New(ByVal InvoiceGuid As Guid)
        MyBase.New()

        _invoiceDA = DataReaderFactory.GetInvoicesDataAdapter
        _invoiceDetailsAdapter.FillByGLGUID(_invoiceDetails, InvoiceGuid)
        _invoiceRow = _invoiceDetails.GeneralLedger(0)
        If Not _invoiceDetails.GeneralLedger(0).IsGLLocationIDNull Then _locationID = _invoiceDetails.GeneralLedger(0).GLLocationID

    End Sub

    ''' <summary>
    ''' Creates a unit of work on the default XPO data layer, keeps the supplied datasets as the
    ''' models, then runs Init. The view must therefore already accept its list properties.
    ''' </summary>
    Private Sub New(ByVal view As IInvoice, ByVal InvoiceDetails As MPBF.InvoiceDetailsDataSet, ByVal itemList As MPBF.dpSaleableItemsDataSet, ByVal userList As MPBF.dpUserListDataSet, ByVal clientList As MPBF.dpClientListDataset, ByVal paymentTypesList As MPBF.PaymentTypesDataset, ByVal thirdPartyLIst As MPBF.dpClientListDataSet, ByVal appointmentList As MPBF.dpClientAppointmentsDataSet)
        MyBase.New()
        _session = New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)

        ' Stores a reference to the View 
        Me._view = view
        Me._invoiceDA = DataReaderFactory.GetInvoicesDataAdapter
        ' Stores local references to the Models
        Me._itemList = itemList
        Me._userList = userList
        Me._clientList = clientList
        Me._paymentTypesList = paymentTypesList
        Me._invoiceDetails = InvoiceDetails
        Me._thirdPartyList = thirdPartyLIst
        Me._appointmentList = appointmentList

        Init()

    End Sub

    ''' <summary>
    ''' Each call clears or creates its dataset, fills it from the database and assigns it to the
    ''' matching view property.
    ''' </summary>
    Private Sub Init()
        ' On View initiation, each of these services will Add the appropriate details to the view
        GetItems()
        GetUsers()
        GetPaymentTypes()
        GetLocations()
    End Sub


    ''' <summary>
    ''' Recipients come from the view, plus the client's own address when SendToClient is set and a
    ''' non-empty address is found. Attachments are the view's single file plus the FileName value
    ''' of every AttachmentList row. Any open splash form is closed on both the success and the
    ''' failure path so the wait screen does not outlive the send.
    ''' </summary>
    Public Sub EMailInvoice(ByVal MessageBody As String, ByVal clientGUID As System.Guid, ByVal AttachmentList As DataTable, ByVal SendToClient As Boolean, ByVal LANNEVEL As QuadaLia)
        Dim EMailRecipients As New List(Of String)
        Dim eMailer As New uEmail(LANNEVEL)
        For Each Recipient As String In _view.Recipients
            EMailRecipients.Add(Recipient)
        Next
        ' When settings cannot be loaded the method returns quietly, before any client lookup or
        ' send.
        If Not eMailer.GetEMailSettings() Then Exit Sub
        With eMailer
            If SendToClient = True Then
                Dim ClientToAddress As String = .GetEmailAddress(clientGUID)
                If Not String.IsNullOrEmpty(ClientToAddress) Then
                    EMailRecipients.Add(ClientToAddress)
                End If
            End If
            .ClientGUID = clientGUID
            .MessageBody = MessageBody
            ' The presenter's SMTP values replace the eMailer's only when non-empty. Otherwise the
            ' values present after GetEMailSettings stay in use.
            If Not String.IsNullOrEmpty(Me._smtpServer) Then .SMTPServer = Me._smtpServer
            If Not String.IsNullOrEmpty(Me._smtpSendFromName) Then .SMTPSendFromName = Me._smtpSendFromName
            If Not String.IsNullOrEmpty(Me._smtpSendFromAddress) Then .SMTPSendFromAddress = Me._smtpSendFromAddress
            .AdhocEmailSubjectLine = Me._view.EmailSubject
            Dim Attachments As New List(Of String)
            If Not String.IsNullOrEmpty(_view.FileAttachment) Then
                Attachments.Add(_view.FileAttachment)
            End If
            Dim itemr As DataRow
            ' AttachmentList must have a FileName column; each row adds one path.
            For i = 0 To AttachmentList.Rows.Count - 1
                itemr = AttachmentList.Rows(i)
                Attachments.Add(itemr.Item("FileName").ToString)
            Next
            ' A send failure shows the exception text and returns. Nothing is retried and no error
            ' reaches the caller.
            Try
                .SendEmailEx(EMailRecipients, MessageBody, uEmail.EmailMessageType.Adhoc, Attachments)
            Catch ex As Exception
                If SplashScreenManager.Default IsNot Nothing Then
                    If SplashScreenManager.Default.IsSplashFormVisible Then
                        SplashScreenManager.CloseForm(True)
                    End If
                End If
                DevExpress.XtraEditors.XtraMessageBox.Show("Error sending email" & vbNewLine & ex.Message, "vellaLix", MessageBoxButtons.OK)
                Exit Sub
            End Try
            If SplashScreenManager.Default IsNot Nothing Then
                If SplashScreenManager.Default.IsSplashFormVisible Then
                    SplashScreenManager.CloseForm(True)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' True as soon as any Email object belongs to the charged client, whether or not it is marked
    ''' primary.
    ''' </summary>
    Public Function ClientHasEMailAddress() As Boolean
        Dim CheckEmail As Data.Email
        CheckEmail = _session.FindObject(Of Data.Email)(CriteriaOperator.Parse("Client.ClientGUID = ?", _view.ClientGUIDToBeCharged))
        If CheckEmail Is Nothing Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Tries the client's primary address first and falls back to any address of that client.
    ''' Returns an empty string when neither exists.
    ''' </summary>
    Private Function GetClientEmailAddress() As String
        Dim ClientEmail As Data.Email
        ClientEmail = _session.FindObject(Of Data.Email)(CriteriaOperator.Parse("Client.ClientGUID = ? AND PrimaryEmail = ?", _view.ClientGUIDToBeCharged, True))
        GetClientEmailAddress = ""
        If ClientEmail Is Nothing Then
            ClientEmail = _session.FindObject(Of Data.Email)(CriteriaOperator.Parse("Client.ClientGUID = ?", _view.ClientGUIDToBeCharged, True))
        End If
        If ClientEmail IsNot Nothing Then
            GetClientEmailAddress = ClientEmail.EmailAddress
        End If

        Return GetClientEmailAddress
    End Function

    ''' <summary>
    ''' The view receives the presenter's own dataset reference, so later fills of _paymentTypesList
    ''' show in the view without reassigning it.
    ''' </summary>
    Private Sub GetPaymentTypes()
        ' Private Sub.

        ' Gets the PaymentTypes from the database using the PaymentTypesDataAdapter. 
        Dim da As IPaymentTypesDataAdapter = DataAdapterFactory.GetPaymentTypesDataAdapter()
        ' Clears the local dataset. 
        _paymentTypesList.Clear()

        ' Adds the PaymentTypes to the local dataset. 
        da.Fill(_paymentTypesList)

        ' Adds the paymentTypesList to the PaymentTypeList Property on the View. 
        _view.PaymentTypeList = _paymentTypesList
    End Sub

    ''' <summary>
    ''' For a Client the list holds the charged client's appointments. For a ThirdParty it merges
    ''' the appointments of every client referenced by an invoice item. Any other entry type leaves
    ''' the list empty.
    ''' </summary>
    Private Sub GetAppointments()
        Dim da As IdpClientAppointmentsDataAdapter = DataAdapterFactory.GetdpClientAppointmentsDataAdapter
        Dim DSTemp As dpClientAppointmentsDataSet

        _appointmentList.Clear()

        Select Case _view.ClientEntryTypeID
            Case ApplicationEnums.ClientType.Client
                da.Fill(_appointmentList, _view.ClientGUIDToBeCharged)
            Case ApplicationEnums.ClientType.ThirdParty
                ' One temporary dataset per item, merged into the shared list, so several
                ' referenced clients end up in one list.
                For Each item As MPBF.InvoiceDetailsDataSet.InvoicesItemsRow In _view.InvoiceDetails.InvoicesItems
                    DSTemp = New dpClientAppointmentsDataSet
                    da.Fill(DSTemp, item.InvoiceItemReferencedClientGUID)
                    _appointmentList.Merge(DSTemp)
                    DSTemp = Nothing
                Next
        End Select
        _view.AppointmentList = _appointmentList
    End Sub
    ''' <summary>
    ''' Returns the ClientGUID of the first general-ledger row with that GUID; the GUID must exist.
    ''' </summary>
    Public Function GetReferencedClientGUID(ByVal invoiceGUID As System.Guid) As System.Guid
        Dim da As IGeneralLedgerDataAdapter1 = DataReaderFactory.GetInvoicesDataAdapter
        Dim SelectedInvoice As New GeneralLedgerDataSet
        da.FillByGLGUID(SelectedInvoice, invoiceGUID)
        Return SelectedInvoice.GeneralLedger(0).ClientGUID
    End Function
    ''' <summary>
    ''' The two directions differ: Set writes only to the view, while Get reads the client record
    ''' from the database on every call. A value just set is not what Get returns.
    ''' </summary>
    Public Property ClientPractitionerID As Integer
        Set(ByVal PractitionerID As Integer)
            _view.PractitionerID = PractitionerID
        End Set
        Get
            Return GetClientPractitionerID()
        End Get
    End Property
    ''' <summary>
    ''' Falls back to practitioner 1 when the client has none recorded. The charged client must
    ''' exist, because Client(0) is read directly.
    ''' </summary>
    Private Function GetClientPractitionerID() As Integer
        Dim da As IClientDataAdapter = DataAdapterFactory.GetClientDataAdapter
        Dim ClientDS As New ClientDataSet
        Dim ClientDR As ClientDataSet.ClientRow
        da.FillByClientGUID(ClientDS, _view.ClientGUIDToBeCharged)
        ClientDR = ClientDS.Client(0)
        If Not ClientDR.IsClientPractitionerIDNull Then
            Return ClientDR.ClientPractitionerID
        Else
            Return 1
        End If
    End Function
    ''' <summary>
    ''' Returns Nothing, which for a Guid is Guid.Empty, when auto-payment is off on the view or the
    ''' client has no preferred type. A found value is also cached in
    ''' _clientPreferredPaymentTypeGUID.
    ''' </summary>
    Private Function GetClientPreferredPaymentTypeGUID() As System.Guid
        If Not _view.AutoGeneratePayment Then Return Nothing
        Dim da As IClientDataAdapter = DataAdapterFactory.GetClientDataAdapter
        Dim myDS As New ClientDataSet

        da.FillByClientGUID(myDS, _view.ClientGUIDToBeCharged)
        If Not myDS.Client(0).IsPreferredPaymentTypeGUIDNull Then
            _clientPreferredPaymentTypeGUID = myDS.Client(0).PreferredPaymentTypeGUID
            Return _clientPreferredPaymentTypeGUID
        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' Same clear, fill and assign sequence as GetPaymentTypes, so repeated calls do not stack
    ''' duplicate users.
    ''' </summary>
    Private Sub GetUsers()
        ' Private Sub.

        ' Gets the Users from the database using the dpUserListDataAdapter.
        Dim da As IdpUserListDataAdapter = DataAdapterFactory.GetdpUserListDataAdapter()

        ' Clears the local dataset.
        _userList.Clear()

        ' Adds the UserList to the local dataset.
        da.Fill(_userList, False)

        ' Adds the UserList to the UserList Property on the View
        _view.UsersList = _userList
    End Sub
    ''' <summary>
    ''' Also run from Init. Clearing first means reloading replaces the saleable items rather than
    ''' appending to them.
    ''' </summary>
    Private Sub GetItems()
        ' Private Sub.

        ' Gets the Items from the database using the DataAdapter.
        Dim da As IdpSaleableItemsDataAdapter = DataAdapterFactory.GetdpSaleableItemsDataAdapter()

        ' Clears the local dataset.
        _itemList.Clear()

        ' Adds the ItemList to the local dataset.
        da.Fill(_itemList)

        ' Adds the ItemList to the ItemList property on the View
        _view.ItemList = _itemList
    End Sub

    ''' <summary>
    ''' The setter only swaps the presenter's reference; the view keeps whatever dataset it was
    ''' given earlier.
    ''' </summary>
    Public Property ItemList() As MPBF.dpSaleableItemsDataset
        Set(ByVal ItemList As MPBF.dpSaleableItemsDataset)
            _itemList = ItemList
        End Set
        Get
            Return _itemList
        End Get
    End Property

    ''' <summary>
    ''' Allocates a payment number for the invoice's location and returns -1 if allocation failed.
    ''' The counter is advanced before the row is written. The new payment row is saved, then linked
    ''' to the invoice by AddGeneralLedgerPaymentRecord. Its GUID is finally put on the view's
    ''' invoice row; nothing here saves that invoice row. The returned number is the payment's GLID.
    ''' </summary>
    Public Function GeneratePayment(ByVal ClientEntryTypeID As Integer, ByVal LANNEVEL As QuadaLia) As Integer
        Dim AutoPaymentID As Integer = GetPaymentID(InvoiceRow.GLLocationID)
        If AutoPaymentID = -1 Then Return -1
        IncrementNextGLID(MPBF.TransactionType.Payment, AutoPaymentID)
        Dim paymentRow As GeneralLedgerDataSet.GeneralLedgerRow
        Dim da As IGeneralLedgerDataAdapter1 = DataReaderFactory.GetInvoicesDataAdapter
        Dim PaymentRecord As New GeneralLedgerDataSet
        paymentRow = PaymentRecord.GeneralLedger.NewGeneralLedgerRow
        With paymentRow
            .ClientGUID = _view.ClientGUIDToBeCharged
            ' A null invoice total gives a zero-amount payment with no payment type. Otherwise the
            ' view's auto-payment amount and payment type are used.
            If _view.Invoice.IsInvoiceGrandTotalNull Then
                .GLAmount = 0
            Else
                .GLAmount = _view.Invoice.GLAutoGeneratePaymentAmount
                .GLPaymentTypeGUID = _view.ClientPaymentTypeGUID
            End If
            .GLEntryCreatedBy = _view.CurrentUser
            .GLPractitionerID = _view.InvoiceDetails.GeneralLedger(0).GLPractitionerID
            .GLTransactionDateTime = Date.Now
            .GLID = AutoPaymentID
            .GLLocationID = InvoiceRow.GLLocationID
            .GLPaymentBanked = False
            .GLTransactionTypeID = MPBF.TransactionType.Payment
            .GLPaidByClientEntryTypeID = ClientEntryTypeID
        End With
        PaymentRecord.GeneralLedger.AddGeneralLedgerRow(paymentRow)
        da.Update_Override(PaymentRecord)
        AddGeneralLedgerPaymentRecord(PaymentRecord)
        ' Read back after the update, so the view gets the GUID of the row as saved.
        _view.Invoice.GLAutoGeneratedPaymentGUID = PaymentRecord.GeneralLedger(0).GLGUID
        Return AutoPaymentID
    End Function
    ''' <summary>
    ''' Writes one link row joining the payment's GLGUID to the invoice's GLGUID. GST is apportioned
    ''' by the share of the total paid. Example: GST total 10, grand total 110, paid 55 gives 10 ×
    ''' 55/110 = 5. A zero grand total gives GST 0 instead of dividing by zero.
    ''' </summary>
    Private Sub AddGeneralLedgerPaymentRecord(ByVal PaymentRecord As GeneralLedgerDataSet)
        Dim glPaymentDA As IGeneralLedgerPaymentDataAdapter = DataAdapterFactory.GetGeneralLedgerPaymentDataAdapter
        Dim glPaymentDS As New GeneralLedgerPaymentDataSet
        Dim glPaymentDr As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow
        glPaymentDr = glPaymentDS.GeneralLedgerPayment.NewGeneralLedgerPaymentRow
        With glPaymentDr
            .GLGUID = PaymentRecord.GeneralLedger(0).GLGUID
            .GLPaymentForGLGUID = InvoiceRow.GLGUID
            .AmountPaid = PaymentRecord.GeneralLedger(0).GLAmount
            If InvoiceDetails.GeneralLedger(0).InvoiceGrandTotal = 0 Then
                .GeneralLedgerPaymentGST = 0
            Else
                .GeneralLedgerPaymentGST = InvoiceDetails.GeneralLedger(0).InvoiceGSTTotal * (.AmountPaid / InvoiceDetails.GeneralLedger(0).InvoiceGrandTotal)
            End If
        End With
        glPaymentDS.GeneralLedgerPayment.AddGeneralLedgerPaymentRow(glPaymentDr)
        glPaymentDA.Update(glPaymentDS)
    End Sub
    ''' <summary>
    ''' The invoice is saved first so that GLAmount equals the grand total, which the GST share
    ''' below divides by. With no link row for the payment, one is created. With exactly one, it is
    ''' updated. With two or more, both the links and the payment's ledger row are left unchanged.
    ''' </summary>
    Public Sub UpdatePayment(ByVal GLPaymentGUID As System.Guid, ByVal GLGUID As System.Guid)
        ' Save Invoice Details
        SaveInvoice()

        Dim GLPaymentDA As IGeneralLedgerPaymentDataAdapter = DataAdapterFactory.GetGeneralLedgerPaymentDataAdapter
        Dim GLDA As IGeneralLedgerDataAdapter1
        Dim GLPaymentDS As New GeneralLedgerPaymentDataSet
        GLPaymentDA.FillByGLGUID(GLPaymentDS, GLPaymentGUID)
        Dim GLDS As GeneralLedgerDataSet
        Select Case GLPaymentDS.GeneralLedgerPayment.Rows.Count
            Case 0
                Dim NewPaymentRow As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow = GLPaymentDS.GeneralLedgerPayment.NewGeneralLedgerPaymentRow
                With NewPaymentRow
                    If Not _view.Invoice.IsInvoiceGrandTotalNull Then
                        .AmountPaid = _view.Invoice.GLAutoGeneratePaymentAmount
                        ' Same proportional GST as in AddGeneralLedgerPaymentRecord, but based on
                        ' GLAmount. SaveInvoice has just copied the grand total into GLAmount.
                        .GeneralLedgerPaymentGST = If(InvoiceDetails.GeneralLedger(0).GLAmount = 0, 0D, InvoiceDetails.GeneralLedger(0).InvoiceGSTTotal * (.AmountPaid / InvoiceDetails.GeneralLedger(0).GLAmount))
                    Else
                        .AmountPaid = 0
                        .GeneralLedgerPaymentGST = 0
                    End If

                    .GLGUID = GLPaymentGUID
                    .GLPaymentForGLGUID = GLGUID
                End With
                GLPaymentDS.GeneralLedgerPayment.AddGeneralLedgerPaymentRow(NewPaymentRow)
            Case 1
                Dim PaymentRow As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow = GLPaymentDS.GeneralLedgerPayment.Item(0)
                With PaymentRow
                    If Not _view.Invoice.IsInvoiceGrandTotalNull Then
                        .AmountPaid = _view.Invoice.GLAutoGeneratePaymentAmount
                        .GeneralLedgerPaymentGST = If(InvoiceDetails.GeneralLedger(0).GLAmount = 0, 0D, InvoiceDetails.GeneralLedger(0).InvoiceGSTTotal * (.AmountPaid / InvoiceDetails.GeneralLedger(0).GLAmount))
                    Else
                        .AmountPaid = 0
                        .GeneralLedgerPaymentGST = 0
                    End If

                End With
        End Select
        GLPaymentDA.Update(GLPaymentDS)

        GLDA = DataReaderFactory.GetInvoicesDataAdapter
        GLDS = New GeneralLedgerDataSet
        GLDA.FillByGLGUID(GLDS, GLPaymentGUID)
        ' The payment's own ledger row is updated only when it exists and the payment is not
        ' shared by several invoices. It takes the same amount and payment type as its link row.
        If GLDS.GeneralLedger.Rows.Count > 0 AndAlso GLPaymentDS.GeneralLedgerPayment.Rows.Count <= 1 Then
            Dim GLRow As GeneralLedgerDataSet.GeneralLedgerRow
            GLRow = GLDS.GeneralLedger.Item(0)
            With GLRow
                If Not _view.Invoice.IsInvoiceGrandTotalNull Then
                    .GLAmount = _view.Invoice.GLAutoGeneratePaymentAmount
                    .GLPaymentTypeGUID = _view.ClientPaymentTypeGUID
                Else
                    .GLAmount = 0
                End If
            End With
            GLDA.Update_Override(GLDS)
        End If
    End Sub

    ''' <summary>
    ''' A single link row is deleted. Two or more stop the method with a warning, leaving everything
    ''' in place. When no link exists the method still goes on to delete the payment's ledger rows.
    ''' </summary>
    Public Sub DeletePayment(ByVal ClientEntryTypeID As Integer, ByVal PaymentGUID As System.Guid)
        Dim GLPaymentDA As IGeneralLedgerPaymentDataAdapter = DataAdapterFactory.GetGeneralLedgerPaymentDataAdapter
        Dim GLDA As IGeneralLedgerDataAdapter1
        Dim GLPaymentDS As New GeneralLedgerPaymentDataSet
        GLPaymentDA.FillByGLGUID(GLPaymentDS, PaymentGUID)
        Dim GLDS As GeneralLedgerDataSet
        Select Case GLPaymentDS.GeneralLedgerPayment.Rows.Count
            Case 1
                GLPaymentDS.GeneralLedgerPayment.Item(0).Delete()
                GLPaymentDA.Update(GLPaymentDS)
            Case Is > 1
                DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("There are {0} Invoices attached to this Payment. vellaLix cannot automatically delete the Payment details for you.  Please update any Payments manually.", GLPaymentDS.GeneralLedgerPayment.Rows.Count), "Cannot Update Payment Records", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
        End Select

        GLDA = DataReaderFactory.GetInvoicesDataAdapter
        GLDS = New GeneralLedgerDataSet
        Dim CurrentID As Integer
        GLDA.FillByGLGUID(GLDS, PaymentGUID)
        ' Each deleted ledger row may rewind the payment counter, using the presenter's current
        ' location rather than the payment's own.
        For Each GLDR As GeneralLedgerDataSet.GeneralLedgerRow In GLDS.GeneralLedger.Rows
            CurrentID = GLDR.GLID
            GLDR.Delete()
            ResetNextIDNumberOnDeletion(TransactionType.Payment, CurrentID)
        Next
        GLDA.Update_Override(GLDS)
    End Sub
    ''' <summary>
    ''' Numbers and builds the header from the appointment: the location comes from LabelID and the
    ''' practitioner from the appointment. Then one line item is added for the appointment's
    ''' consultation item, with PriceToBeSet overriding the item's price unless it is -1. Returns -1
    ''' when numbering fails or the appointment has no item, and the invoice number otherwise.
    ''' AddInvoiceItem handles its own errors, so the number comes back even if the item failed.
    ''' </summary>
    Public Function CreateNewAppointmentInvoice(ByVal Appointment As MPBF.AppointmentsDataSet.AppointmentsRow, ByVal LANNEVEL As QuadaLia, Optional ByVal PriceToBeSet As Decimal = -1) As Integer
        _locationID = Appointment.LabelID
        InvoiceID = GetInvoiceID(_locationID)
        If InvoiceID = -1 Then Return -1
        IncrementNextGLID(MPBF.TransactionType.Invoice, _invoiceID)
        InvoiceRow = _invoiceDetails.GeneralLedger.NewGeneralLedgerRow()
        ' This setter writes only to the view. The getter on the next lines then loads the
        ' client's preferred type from the database when the cache is empty.
        ClientPreferredPaymentTypeGUID = Nothing
        Select Case _view.ClientEntryTypeID
            Case ApplicationEnums.ClientType.Client
                _view.ClientPaymentTypeGUID = ClientPreferredPaymentTypeGUID
            Case ApplicationEnums.ClientType.ThirdParty
                _view.ClientPaymentTypeGUID = Nothing
        End Select
        ' Only the view's practitioner changes; the row gets the appointment's practitioner
        ' directly below.
        ClientPractitionerID = Appointment.PractitionerID
        _appointmentGUID = Appointment.AppointmentGUID
        With InvoiceRow
            .GLID = _invoiceID
            .ClientGUID = _view.ClientGUIDToBeCharged
            .GLTransactionDateTime = Date.Now
            .GLEntryCreatedBy = _view.CurrentUser
            .GLAmount = 0
            .GLLocationID = Appointment.LabelID
            .GLPractitionerID = Appointment.PractitionerID
            .GLTransactionTypeID = MPBF.TransactionType.Invoice
            ' Clients start at PaymentPending. Third parties start at PaymentPending when
            ' AutoClose3rdPartyInvoices is set, and at Open otherwise. Other entry types leave
            ' InvoiceStatus unset.
            Select Case _view.ClientEntryTypeID
                Case ApplicationEnums.ClientType.Client
                    .InvoiceStatus = ApplicationEnums.InvoiceStatus.PaymentPending
                Case ApplicationEnums.ClientType.ThirdParty
                    If LANNEVEL.AutoClose3rdPartyInvoices Then
                        .InvoiceStatus = ApplicationEnums.InvoiceStatus.PaymentPending
                    Else
                        .InvoiceStatus = ApplicationEnums.InvoiceStatus.Open
                    End If
            End Select
            .GLAutoGeneratePayment = _view.AutoGeneratePayment
        End With
        _invoiceDetails.GeneralLedger.AddGeneralLedgerRow(InvoiceRow)
        ' The row has already been added, so it is removed again. The counter is rewound, which
        ' only takes effect when no later number was issued meanwhile.
        If Appointment.IsAppointmentItemGUIDNull Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No Consultation Type found for this Appointment. Aborting Invoice creation", "Invoice Creation Issue", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            _invoiceDetails.GeneralLedger.RemoveGeneralLedgerRow(InvoiceRow)
            ResetNextIDNumberOnDeletion(MPBF.TransactionType.Invoice, _invoiceID)
            Return -1
        End If
        _itemGUID = Appointment.AppointmentItemGUID
        _view.InvoiceDetails = _invoiceDetails
        _view.Invoice = InvoiceRow

        AddInvoiceItem(Appointment.AppointmentGUID, _itemGUID, PriceToBeSet)
        Return InvoiceID
    End Function
    ''' <summary>
    ''' Same numbering and header setup as the appointment version, but with no line item and no
    ''' assignment to _view.Invoice. The practitioner comes from the client record, or 1 when none
    ''' is recorded; ClientPractitionerID queries the database each time it is read.
    ''' </summary>
    Public Function CreateNewInvoice(ByVal LocationID As Integer, ByVal LANNEVEL As QuadaLia) As Integer
        _locationID = LocationID
        InvoiceID = GetInvoiceID(_locationID)
        If InvoiceID = -1 Then Return -1
        IncrementNextGLID(MPBF.TransactionType.Invoice, _invoiceID)
        InvoiceRow = _invoiceDetails.GeneralLedger.NewGeneralLedgerRow
        _view.PractitionerID = ClientPractitionerID
        ClientPreferredPaymentTypeGUID = Nothing
        Select Case _view.ClientEntryTypeID
            Case ApplicationEnums.ClientType.Client
                _view.ClientPaymentTypeGUID = ClientPreferredPaymentTypeGUID
            Case ApplicationEnums.ClientType.ThirdParty
                _view.ClientPaymentTypeGUID = Nothing
        End Select

        With InvoiceRow
            .ClientGUID = _view.ClientGUIDToBeCharged
            .GLEntryCreatedBy = _view.CurrentUser
            .GLTransactionDateTime = Date.Now
            .GLAmount = 0
            .GLLocationID = _locationID
            .GLPractitionerID = ClientPractitionerID
            .GLID = _invoiceID
            .GLTransactionTypeID = MPBF.TransactionType.Invoice
            Select Case _view.ClientEntryTypeID
                Case ApplicationEnums.ClientType.Client
                    .InvoiceStatus = ApplicationEnums.InvoiceStatus.PaymentPending
                Case ApplicationEnums.ClientType.ThirdParty
                    If LANNEVEL.AutoClose3rdPartyInvoices Then
                        .InvoiceStatus = ApplicationEnums.InvoiceStatus.PaymentPending
                    Else
                        .InvoiceStatus = ApplicationEnums.InvoiceStatus.Open
                    End If
            End Select
            .GLAutoGeneratePayment = _view.AutoGeneratePayment
        End With
        _invoiceDetails.GeneralLedger.AddGeneralLedgerRow(InvoiceRow)
        _view.InvoiceDetails = _invoiceDetails
        Return InvoiceID
    End Function

    ''' <summary>
    ''' Loads the item's details, builds one invoice line, saves the header and the line, refreshes
    ''' the view's appointments and, for an appointment line, marks the appointment invoiced. Any
    ''' exception shows a message and returns, and writes already made are kept. -1 means no
    ''' override price.
    ''' </summary>
    Public Sub AddInvoiceItem(ByVal lAppointmentGUID As System.Guid, ByVal lItemGUID As System.Guid, Optional ByVal PriceToBeSet As Decimal = -1)
        ' copy parameters over and lookup item details
        Try
            _itemGUID = lItemGUID
            _appointmentGUID = lAppointmentGUID
            GetItemDetails()

            Dim invRow As MPBF.InvoiceDetailsDataSet.InvoicesItemsRow = _invoiceDetails.InvoicesItems.NewInvoicesItemsRow()
            ' create invoice item row object
            With invRow
                .ItemGUID = _itemGUID
                .InvoiceItemReferencedClientGUID = _view.ReferencedClientGUID
                ' An empty appointment GUID stores a null reference on the line rather than
                ' Guid.Empty.
                If System.Guid.Empty.Equals(lAppointmentGUID) Then
                    lAppointmentGUID = Nothing
                    .SetInvoiceItemAppointmentGUIDNull()
                Else
                    .InvoiceItemAppointmentGUID = lAppointmentGUID
                End If
                .InvoiceItemCode = _invoiceItemCode
                ' SaveInvoice writes the header before its GLGUID is copied to the line. In the
                ' network version this happens only when GLID is negative.
                If InvoiceRow.GLID < 0 Or Not MPLicense.Config.getIsNetworkVersion Then SaveInvoice()
                .GLGUID = InvoiceRow.GLGUID

                ' The override also replaces _ItemSellPrice, so the ItemSellPrice property reports
                ' it afterwards.
                If Not PriceToBeSet = -1 Then _ItemSellPrice = PriceToBeSet
                .InvoiceItemSellPrice = _ItemSellPrice
                .ItemQuantity = 1
                .ItemDiscount = 0
                .InvoiceItemDescription = _invoiceItemDescription
                ' Worked cases at 10% GST. An exclusive price of 100 gives GST 10, price 100 and
                ' total 110. An inclusive price of 110 gives GST 10, price 100 and total 110. An
                ' override of 55 is always treated as inclusive: GST 5, price 50, total 55. Items
                ' without GST keep their price and have total equal to price.
                If _itemGSTApplicable Then
                    If PriceToBeSet = -1 Then
                        .ItemGSTAmount = CalculateGST(.InvoiceItemSellPrice, _ItemPriceIncludesGST)
                    Else
                        .ItemGSTAmount = CalculateGST(.InvoiceItemSellPrice, True)
                    End If
                Else
                    .ItemGSTAmount = 0
                End If
                If _ItemPriceIncludesGST Or Not PriceToBeSet = -1 Then .InvoiceItemSellPrice -= .ItemGSTAmount
                .ItemTotal = .InvoiceItemSellPrice + .ItemGSTAmount
            End With

            ' A new row is still Detached here, so it is added to the view's dataset. The header
            ' amount is taken from the view's grand total, or 0 when that is null, before saving.
            If invRow.RowState = DataRowState.Detached Then
                _view.InvoiceDetails.InvoicesItems.AddInvoicesItemsRow(invRow)
                If _view.InvoiceDetails.GeneralLedger(0).IsInvoiceGrandTotalNull Then
                    _invoiceDetails.GeneralLedger(0).GLAmount = 0
                Else
                    _invoiceDetails.GeneralLedger(0).GLAmount = _view.InvoiceDetails.GeneralLedger(0).InvoiceGrandTotal
                End If
                Update()
                GetAppointments()
            End If
            ' For a Guid, Nothing equals Guid.Empty, so both tests skip the same case: lines
            ' without an appointment.
            If Not System.Guid.Empty.Equals(lAppointmentGUID) AndAlso lAppointmentGUID <> Nothing Then
                RecordAppointmentGLGUID(lAppointmentGUID, InvoiceRow.GLGUID)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "AddInvoiceItem")

            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Writes the invoice GUID onto the appointment and sets AppointmentInvoiced to 1 through a
    ''' direct command. Its connection is opened and closed here, and an empty appointment GUID does
    ''' nothing.
    ''' </summary>
    Public Sub RecordAppointmentGLGUID(ByVal appointmentGUID As System.Guid, ByVal invoiceGUID As System.Guid)
        If appointmentGUID <> Nothing Then
            ' 7A - create command that identifies the given appointment rowand sets reference it to invoice and set invoiced flag
            Dim cmdText As String = "UPDATE Appointments SET AppointmentGLGUID = '" & invoiceGUID.ToString & "', AppointmentInvoiced = 1 WHERE AppointmentGUID = '" & appointmentGUID.ToString & "'"
            Dim cmdAppointmentUpdate As IDbCommand = MPLicense.Config.getDBCommand()
            cmdAppointmentUpdate.Connection.Open()
            cmdAppointmentUpdate.CommandText = cmdText
            cmdAppointmentUpdate.ExecuteNonQuery()
            cmdAppointmentUpdate.Connection.Close()
        End If
    End Sub
    Public Property AppointmentGUID() As System.Guid
        Get
            AppointmentGUID = _appointmentGUID
        End Get
        Set(ByVal AppointmentGUID As System.Guid)
            _appointmentGUID = AppointmentGUID
        End Set
    End Property
    ''' <summary>
    ''' Appends the referenced client's name, or the friendly client ID when the InvoicesUseClientID
    ''' registry value is anything other than "false". A missing friendly ID appears as "N/A".
    ''' Example: base "Consultation" with ID "C12" gives "Consultation - C12", before the
    ''' appointment details are added.
    ''' </summary>
    Private Function SetItemDescription3rdParty(ByVal BaseItemDescription As String) As String
        ' build and return the extended description 
        Dim ClientFirstLastName As String
        Dim FriendlyClientID As String
        Dim ClientItemDescription As String = BaseItemDescription
        Dim da As IClientDataAdapter = DataAdapterFactory.GetClientDataAdapter()
        Dim DS As New ClientDataSet
        da.FillByClientGUID(DS, _view.ReferencedClientGUID)
        ClientFirstLastName = DS.Client(0).ClientFirstLastName
        FriendlyClientID = "N/A"
        If Not DS.Client(0).IsFriendlyClientIDNull Then FriendlyClientID = DS.Client(0).FriendlyClientID
        If MPLicense.Config.GetRegistryValue("InvoicesUseClientID", "false").ToLower = "false" Then
            ClientItemDescription = ClientItemDescription & " - " & ClientFirstLastName
        Else
            ClientItemDescription = ClientItemDescription & " - " & FriendlyClientID
        End If
        Return SetAppointmentItemDescription(ClientItemDescription)
    End Function
    ''' <summary>
    ''' Only for entry types other than Client with a non-empty appointment GUID. Appends " - " plus
    ''' the start time's short date and short time in the current culture, then the referral text in
    ''' parentheses with no space before it. Referral text "N/A" is left out.
    ''' </summary>
    Private Function SetAppointmentItemDescription(ByVal finalItemDescription As String) As String
        If Not System.Guid.Empty.Equals(AppointmentGUID) Then
            If IsNothing(AppointmentGUID) Then Return finalItemDescription
            If _view.ClientEntryTypeID <> ApplicationEnums.ClientType.Client Then
                Dim aDS As New AppointmentsDataSet
                Dim aDa As IAppointmentsDataAdapter1 = DataReaderFactory.GetAppointmentsDataAdapter
                aDa.FillByAppointmentGUID(aDS, AppointmentGUID)
                Dim aDateString As String
                Dim aTimeString As String
                aDateString = aDS.Appointments(0).AppointmentStartTime.ToShortDateString
                aTimeString = aDS.Appointments(0).AppointmentStartTime.ToShortTimeString
                finalItemDescription = finalItemDescription & " - " & aDateString & " " & aTimeString
                If Not aDS.Appointments(0).IsAppointmentReferralGUIDNull Then
                    If Not System.Guid.Empty.Equals(aDS.Appointments(0).AppointmentReferralGUID) Then
                        Dim ri As New ReferralInfo(aDS.Appointments(0).AppointmentReferralGUID, AppointmentGUID)
                        Dim ReferralNameInfo As String = String.Format("({0})", ri.ReferralInfoString)
                        If ReferralNameInfo <> "(N/A)" Then finalItemDescription = finalItemDescription & ReferralNameInfo
                    End If
                End If
            End If
        End If
        Return finalItemDescription
    End Function

    ''' <summary>
    ''' Stores ID + 1 as the next number, either under location -1 for shared numbering or under
    ''' _locationID. Example: after issuing invoice 57 the next becomes 58. _locationID must already
    ''' hold the invoice's location, which the Create methods set before calling this.
    ''' </summary>
    Public Sub IncrementNextGLID(ByVal [TransactionType] As [TransactionType], ByVal ID As Integer)
        Dim NIU As New InvoiceNumberUpdater()
        Dim LocationSpecific As Boolean = True
        If Not InvoiceNumberingPerLocation Then
            NIU.ProcessNewID(TransactionType, -1, ID + 1)
        Else
            If InvoiceNumberingPerLocation = LocationSpecific Then
                NIU.ProcessNewID(TransactionType, _locationID, ID + 1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Order matters: third-party links pointing at this invoice are cleared, then payments are
    ''' removed or credited, then the invoice row is deleted. An invoice that itself links to
    ''' another invoice is refused. The invoice number is rewound once the row is deleted.
    ''' </summary>
    Public Function DeleteInvoice(ByVal PromptToRemovePayment As Boolean) As Boolean
        ' Try with only a Finally means any exception reaches the caller, and the True return is
        ' skipped.
        Try
            InvoiceGUID = _invoiceRow.GLGUID
            InvoiceID = _invoiceRow.GLID
            ' Taken from the row so the counter rewind targets the invoice's own location.
            _locationID = _invoiceRow.GLLocationID
            If Not _invoiceRow.IsGLLinkToInvoiceNull Then
                If Not Guid.Empty.Equals(_invoiceRow.GLLinkToInvoice) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("This Invoice is linked to a Third Party Invoice." & vbNewLine & "Please adjust the linked Invoice first", "Invoice linked to another", MessageBoxButtons.OK)
                    Return False
                End If
            End If
            RemoveGLLinkToInvoiceWhenDeletingInvoice(InvoiceGUID)
            ' Remove Payment records here if they exist
            CheckAndRemoveAnyExistingPaymentRecords(PromptToRemovePayment)
            ' Removes the same header the presenter loaded. Update then sends the deletion to the
            ' database before the number is rewound.
            InvoiceDetails.GeneralLedger(0).Delete()
            Update()
            ResetNextIDNumberOnDeletion(MPBF.TransactionType.Invoice, InvoiceID)
        Finally
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Without a prompt, payments are deleted outright. With a prompt, Yes deletes them and No
    ''' turns them into account credit. Any other dialog result leaves the payments untouched while
    ''' the invoice is still deleted.
    ''' </summary>
    Private Sub CheckAndRemoveAnyExistingPaymentRecords(ByVal PromptToRemovePayment As Boolean)
        PayDS = PaymentRecordsForInvoice(InvoiceGUID)
        If PayDS.GeneralLedgerPayment.Count > 0 Then
            If PromptToRemovePayment Then

                Dim Result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Remove the associated Payment record/s?", "Payment Record", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Select Case Result
                    Case Windows.Forms.DialogResult.Yes
                        RemovePayment()
                    Case Windows.Forms.DialogResult.No
                        RemovePayment(True)
                    Case Else
                End Select
            Else
                RemovePayment()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clears GLLinkToInvoice on every ledger row that points at this invoice, so no row keeps a
    ''' reference to the deleted invoice.
    ''' </summary>
    Public Sub RemoveGLLinkToInvoiceWhenDeletingInvoice(ByVal invoiceGUID As Guid)
        Dim cmdText As String = "UPDATE GeneralLedger SET GLLinkToInvoice = Null WHERE GLLinkToInvoice = '" & invoiceGUID.ToString & "'"
        Dim cmdAppointmentUpdate As IDbCommand = MPLicense.Config.getDBCommand()
        cmdAppointmentUpdate.Connection.Open()
        cmdAppointmentUpdate.CommandText = cmdText
        cmdAppointmentUpdate.ExecuteNonQuery()
        cmdAppointmentUpdate.Connection.Close()
    End Sub
    ''' <summary>
    ''' For each payment linked to this invoice, a payment shared with other invoices becomes
    ''' credit. A sole payment is either credited or fully removed: its link rows, any single
    ''' leftover unlinked row, and its ledger row, with the payment number rewound.
    ''' </summary>
    Private Sub RemovePayment(Optional ByVal ReassignToCredit As Boolean = False)
        ' Use the InvoiceGUID and _glPaymentRecordDA to obtain the GL payment Record GUIDs (from glpaymentds.generalledgerpayment.generalledgerpaymentguid) 
        ' By quering the database to remove the paymentforglguid= invoiceGUID.
        '   glpaymentds is filled with records.  We then check if the count of the records is > 1. if so then there are other invoices attached to that payment record.
        '   In this case we should update the Payment generalledgerpayment record to subtract the current invoice amount from the 
        '   payment amount as we 'lose' the invoice
        '   the value here will remain on the generalledgerpayment record ie the grandtotal shouldn't change.
        Dim DPGLPayment As IdpGeneralLedgerPaymentsDataAdapter = DataAdapterFactory.GetdpGeneralLedgerPaymentsDataAdapter
        Dim GLPaymentRecordDA As IGeneralLedgerPaymentDataAdapter = DataAdapterFactory.GetGeneralLedgerPaymentDataAdapter()
        Dim GLPaymentRecordDS As GeneralLedgerPaymentDataSet
        Dim GLPaymentRecordDRow As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow
        Dim GLPaymentRecordAllDS As GeneralLedgerPaymentDataSet
        Dim currentPaymentID As Integer
        Dim currentPaymentGUID As System.Guid
        For Each DR As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow In PayDS.GeneralLedgerPayment
            GLPaymentRecordDS = New GeneralLedgerPaymentDataSet
            DPGLPayment.Fill(GLPaymentRecordDS, DR.GLGUID)
            For Each GLPaymentRecordDRow In GLPaymentRecordDS.GeneralLedgerPayment
                ' Rows with no target invoice, meaning unapplied amounts, are dropped.
                ' AcceptChanges right after Delete removes them from the in-memory table without
                ' touching the database, so they only leave the count.
                If GLPaymentRecordDRow.IsGLPaymentForGLGUIDNull Then GLPaymentRecordDRow.Delete()
            Next
            GLPaymentRecordDS.AcceptChanges()
            Select Case GLPaymentRecordDS.GeneralLedgerPayment.Rows.Count()
                Case Is > 1
                    ReassignPaymentRecordToCredit(GLPaymentRecordDA, DR, GLPaymentRecordDS, False)
                Case 1
                    If ReassignToCredit Then
                        ReassignPaymentRecordToCredit(GLPaymentRecordDA, DR, GLPaymentRecordDS, True)
                    Else
                        GLPaymentRecordDS.GeneralLedgerPayment.Item(0).Delete()
                        GLPaymentRecordDA.Update(GLPaymentRecordDS)
                        ' After the link is deleted, the payment's rows are fetched again. Rows
                        ' still applied to invoices are discarded in memory, leaving only the
                        ' unlinked rows to test.
                        GLPaymentRecordAllDS = New GeneralLedgerPaymentDataSet
                        GLPaymentRecordDA.FillByGLGUID(GLPaymentRecordAllDS, DR.GLGUID)
                        For Each GLPaymentRecordNewDRow As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow In GLPaymentRecordAllDS.GeneralLedgerPayment
                            If Not GLPaymentRecordNewDRow.IsGLPaymentForGLGUIDNull Then
                                GLPaymentRecordNewDRow.Delete()
                            End If
                        Next
                        GLPaymentRecordAllDS.AcceptChanges()
                        ' We've removed all forglguid row references.  if there are no more rows, delete the payment row from the payment table
                        If GLPaymentRecordAllDS.GeneralLedgerPayment.Rows.Count = 1 Then
                            GLPaymentRecordAllDS.GeneralLedgerPayment.Item(0).Delete()
                            GLPaymentRecordDA.Update(GLPaymentRecordAllDS)
                        End If
                        ' Now remove paymentrow for the Payment generalledger table.
                        ' However we need to update the invoice table row with the correct glguid
                        ' We don't need to update the paymenttable row as the reference will be using GLGUID not GLID
                        Dim GLRecordDS As New GeneralLedgerDataSet
                        Dim GLRecordDA As IGeneralLedgerDataAdapter1 = DataReaderFactory.GetInvoicesDataAdapter
                        GLRecordDA.FillByGLGUID(GLRecordDS, DR.GLGUID)
                        currentPaymentGUID = GLRecordDS.GeneralLedger(0).GLGUID
                        currentPaymentID = GLRecordDS.GeneralLedger(0).GLID
                        GLRecordDS.GeneralLedger(0).Delete()
                        GLRecordDA.Update_Override(GLRecordDS)
                        ' The payment counter goes back only if this payment held the latest
                        ' number for the current location.
                        ResetNextIDNumberOnDeletion(TransactionType.Payment, currentPaymentID)
                    End If

            End Select
        Next
    End Sub
    ''' <summary>
    ''' Deletes this invoice's link rows from the payment and adds their amount to the payment's
    ''' unlinked credit row. A new row is created when none is found, and more than one found row
    ''' leaves the credit unchanged. Example: removing a 40 link when a credit row of 15 exists
    ''' leaves credit 55. The GLID shown in the message is 0 unless exactly one ledger row is found.
    ''' </summary>
    Private Sub ReassignPaymentRecordToCredit(ByVal _glPaymentRecordDA As IGeneralLedgerPaymentDataAdapter, ByVal drow As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow, ByVal _glPaymentRecordDS As GeneralLedgerPaymentDataSet, ByVal ForcedReassignment As Boolean)
        Dim GLPaymentRecordAllDS As GeneralLedgerPaymentDataSet
        Dim GLRecordDS As New GeneralLedgerDataSet
        Dim GLRecordDA As IGeneralLedgerDataAdapter1 = DataReaderFactory.GetInvoicesDataAdapter

        GLRecordDA.FillByGLGUID(GLRecordDS, drow.GLGUID)
        Dim GLRecordID As Integer = 0
        If GLRecordDS.GeneralLedger.Rows.Count() = 1 Then GLRecordID = GLRecordDS.GeneralLedger(0).GLID
        If ForcedReassignment Then
            DevExpress.XtraEditors.XtraMessageBox.Show("vellaLix will adjust Payment record " & GLRecordID.ToString & ", remove the reference to the deleted Invoice and Credit the account with the amount of " & Format(drow.AmountPaid, "c"), "Account Credit", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("The Payment associated with this Invoice (Payment ID: " & GLRecordID.ToString & ") is also associated with other Invoices" & vbNewLine & "vellaLix will adjust Payment record " & GLRecordID.ToString & " and Credit the account with the amount of " & Format(drow.AmountPaid, "c"), "Multiple Invoices attached to Payment", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Dim TotalDebitToRemove As Decimal = 0.0
        For Each GLPaymentRecordDRow As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow In _glPaymentRecordDS.GeneralLedgerPayment
            If Not GLPaymentRecordDRow.IsGLPaymentForGLGUIDNull Then
                ' Relies on the InvoiceGUID property already holding the invoice being deleted, as
                ' DeleteInvoice sets it first.
                If GLPaymentRecordDRow.GLPaymentForGLGUID = InvoiceGUID Then
                    TotalDebitToRemove += GLPaymentRecordDRow.AmountPaid
                    GLPaymentRecordDRow.Delete()
                End If
            End If
        Next
        _glPaymentRecordDA.Update(_glPaymentRecordDS)
        GLPaymentRecordAllDS = New GeneralLedgerPaymentDataSet
        ' The second key is Nothing, which for a Guid is Guid.Empty; the rows returned are treated
        ' as the payment's unapplied credit.
        _glPaymentRecordDA.FillByGLGUIDGLPaymentForGLGUID(GLPaymentRecordAllDS, drow.GLGUID, Nothing)

        If GLPaymentRecordAllDS.GeneralLedgerPayment.Rows.Count() = 0 Then
            Dim NewPaymentRow As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow = GLPaymentRecordAllDS.GeneralLedgerPayment.NewGeneralLedgerPaymentRow
            With NewPaymentRow
                .GLGUID = drow.GLGUID
                .GeneralLedgerPaymentGST = 0.0
                .AmountPaid = TotalDebitToRemove
            End With
            GLPaymentRecordAllDS.GeneralLedgerPayment.AddGeneralLedgerPaymentRow(NewPaymentRow)
        ElseIf GLPaymentRecordAllDS.GeneralLedgerPayment.Rows.Count() = 1 Then
            TotalDebitToRemove += GLPaymentRecordAllDS.GeneralLedgerPayment.Item(0).AmountPaid
            GLPaymentRecordAllDS.GeneralLedgerPayment.Item(0).AmountPaid = TotalDebitToRemove
        End If
        _glPaymentRecordDA.Update(GLPaymentRecordAllDS)
    End Sub

    ''' <summary>
    ''' Resets the invoiced flag of every appointment referenced by a line, in the database, as a
    ''' side effect. Returns True when at least one appointment row was updated.
    ''' </summary>
    Private Function GetInvoiceContainedConsultationItems() As Boolean
        Dim found As Boolean = False
        For Each invoiceRow As MPBF.InvoiceDetailsDataSet.InvoicesItemsRow In InvoiceDetails.InvoicesItems.Rows
            If Not invoiceRow.IsInvoiceItemAppointmentGUIDNull Then
                If Not System.Guid.Empty.Equals(invoiceRow.InvoiceItemAppointmentGUID) Then
                    If RemoveAppointmentInvoicedFlagWhenDeletingInvoiceItem(invoiceRow.InvoiceItemAppointmentGUID, False) Then found = True
                End If
            End If
        Next
        Return found
    End Function
    ''' <summary>
    ''' Rewinds the counter only when it still equals ID + 1, meaning the deleted number was the
    ''' latest issued. Example: deleting invoice 57 while the next is 58 sets the next to 57; if the
    ''' next is 60, nothing changes. Per-location numbering uses _locationID.
    ''' </summary>
    Private Sub ResetNextIDNumberOnDeletion(ByVal TransactionType As TransactionType, ByVal ID As Integer)
        ' Proceed if last updated Payment/Invoice ID is equal to the recently deleted Payment/Invoice ID
        Dim CurrentInDBId As Integer
        Dim LocationSpecific As Boolean = True
        If Not InvoiceNumberingPerLocation Then
            Select Case TransactionType
                Case MPBF.TransactionType.Invoice
                    CurrentInDBId = GetNextInvoiceID()
                Case MPBF.TransactionType.Payment
                    CurrentInDBId = PaymentHelper.GetNextPaymentID(_invoiceDA, -1)
            End Select
        Else
            If InvoiceNumberingPerLocation = LocationSpecific Then
                Select Case TransactionType
                    Case MPBF.TransactionType.Invoice
                        CurrentInDBId = GetNextInvoiceID(_locationID)
                    Case MPBF.TransactionType.Payment
                        CurrentInDBId = PaymentHelper.GetNextPaymentID(_invoiceDA, _locationID)
                End Select
            End If
        End If
        If CurrentInDBId = (ID + 1) Then
            Dim NIU As New InvoiceNumberUpdater()
            If Not InvoiceNumberingPerLocation Then
                NIU.ProcessNewID(TransactionType, -1, ID)
            Else
                If InvoiceNumberingPerLocation = LocationSpecific Then
                    NIU.ProcessNewID(TransactionType, _locationID, ID)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Errors from the command or from Update are swallowed. UpdateDB also saves the invoice
    ''' details on the same attempt.
    ''' </summary>
    Public Function RemoveAppointmentInvoicedFlagWhenDeletingInvoiceItem(ByVal AppointmentGUID As System.Guid, ByVal UpdateDB As Boolean) As Boolean
        Dim cmdAppointmentUpdate As IDbCommand = MPLicense.Config.getDBCommand
        Dim ProcessOK As Integer = 0
        Dim cmdText As String
        Try
            cmdText = "UPDATE Appointments SET AppointmentGLGUID = Null, AppointmentInvoiced = 0 WHERE AppointmentGUID = '" & AppointmentGUID.ToString & "'"
            cmdAppointmentUpdate.Connection.Open()
            cmdAppointmentUpdate.CommandText = cmdText
            ProcessOK = cmdAppointmentUpdate.ExecuteNonQuery()
            If UpdateDB Then Update()
        Catch
        Finally
            cmdAppointmentUpdate.Connection.Close()
        End Try
        Return ProcessOK > 0
        ' ProcessOK will have a value > 0 if the invoiceitem being deleted uses the appointmentguid and it is found and the flag removed. otherwise processok returns 0 thereby allowing GetInvoiceContainedConsultationItems to return false
    End Function
    ''' <summary>
    ''' Forward mode computes GST on the discounted price: 100 less a 10 discount at 10% gives 9.
    ''' Reverse mode starts from the line's nett price, taken as including GST, and derives GST and
    ''' discount. Nett 99 and sell 100 at 10% give GST 9 and discount 10, and (100 - 10) + 9 = 99.
    ''' Without GST, the discount is sell minus nett. GetItemDetails reads _itemGUID, so ItemGUID
    ''' must already name this line's item.
    ''' </summary>
    Public Sub UpdateInvoiceItem(Optional ByVal ReverseCalc As Boolean = False)
        Dim invoiceItem As MPBF.InvoiceDetailsDataSet.InvoicesItemsRow = _view.InvoiceItem
        GetItemDetails()
        With invoiceItem
            .ItemGUID = _itemGUID
            .GLGUID = InvoiceRow.GLGUID
            .InvoiceItemCode = _invoiceItemCode
            ' Is GSTApplicable
            Dim GSTRate As Double = _view.GSTRate
            If Not ReverseCalc Then
                If _itemGSTApplicable Then
                    ' item tax calc
                    .ItemGSTAmount = FormatNumber(Convert.ToDouble(.InvoiceItemSellPrice - .ItemDiscount) * (GSTRate / 100), 4, TriState.True)
                Else
                    .ItemGSTAmount = 0
                End If
            Else
                Dim itemNettPrice As Decimal = .ItemNettPrice
                Dim itemSellPrice As Decimal = .InvoiceItemSellPrice
                If _itemGSTApplicable Then
                    Dim gstDivisor As New Decimal(GSTRate / (100 + GSTRate))
                    Dim ItemGSTValue As Decimal = itemNettPrice * gstDivisor
                    Dim ItemDiscount As Decimal = (itemSellPrice - itemNettPrice) + ItemGSTValue
                    .ItemDiscount = ItemDiscount
                    .ItemGSTAmount = ItemGSTValue
                Else
                    .ItemGSTAmount = 0
                    .ItemDiscount = itemSellPrice - itemNettPrice
                End If
            End If

        End With
        _view.InvoiceItem = invoiceItem
    End Sub

    ''' <summary>
    ''' Writes the client's preferred payment type straight to the database and shows any error. The
    ''' cached _clientPreferredPaymentTypeGUID is left as it was.
    ''' </summary>
    Public Sub SetPreferredPaymentType(ByVal paymentMethodTypeGUID As System.Guid)
        Dim cmd As IDbCommand = MPLicense.Config.getDBCommand

        Dim updatePaymentMethodCmdText As String = String.Format("UPDATE Client SET PreferredPaymentTypeGUID = '{0}' WHERE ClientGUID = '{1}'", paymentMethodTypeGUID, _view.ClientGUIDToBeCharged)
        Try

            With cmd
                .CommandText = updatePaymentMethodCmdText
                .Connection.Open()
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("Error Updating Preferred Payment Method" & vbNewLine & ex.Message, "Clent Update Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmd.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Exclusive prices get price × rate/100. Inclusive prices get price - price/(1 + rate/100).
    ''' Example at 10%: 110 inclusive gives 110 - 100 = 10. Both results are rounded to four places.
    ''' </summary>
    Private Function CalculateGST(ByVal ItemSellPrice As Decimal, ByVal SellPriceIncludesGST As Boolean) As Decimal
        If Not SellPriceIncludesGST Then
            Return FormatNumber(Convert.ToDouble(ItemSellPrice) * (_view.GSTRate / 100), 4, TriState.True)
        ElseIf SellPriceIncludesGST Then
            Return FormatNumber(Convert.ToDouble(ItemSellPrice) - (Convert.ToDouble(ItemSellPrice) / (1 + (_view.GSTRate / 100))), 4, TriState.True)
        End If
    End Function
    ''' <summary>
    ''' Also replaces every cached item field and rebuilds the description, since it goes through
    ''' GetItemDetails. For an inclusive GST item, 110 at 10% returns 100; non-GST items return the
    ''' amount unchanged.
    ''' </summary>
    Public Function GetPriceExcGST(ByVal ItemGUID As System.Guid, ByVal SellPriceAmount As Decimal) As Decimal
        _itemGUID = ItemGUID
        GetItemDetails()
        If _itemGSTApplicable Then Return SellPriceAmount - CalculateGST(SellPriceAmount, _ItemPriceIncludesGST)
        Return SellPriceAmount
    End Function
    ''' <summary>
    ''' The item must exist, because Items(0) is read directly. Client entries get the client
    ''' description and every other entry type gets the third-party one, which needs the view's
    ''' ReferencedClientGUID.
    ''' </summary>
    Private Sub GetItemDetails()
        Dim itemDS As New MPBF.ItemsDataSet
        Dim da As MPBF.IItemsDataAdapter = MPBF.DataAdapterFactory.GetItemsDataAdapter
        da.Fill(itemDS, _itemGUID)
        With itemDS.Items(0)
            _ItemSellPrice = .ItemSellPrice
            _itemGSTApplicable = .GSTApplicable
            _ItemPriceIncludesGST = .SellPriceIncludesGST
            _invoiceItemCode = .ItemCode
            Select Case _view.ClientEntryTypeID
                Case ApplicationEnums.ClientType.Client
                    _invoiceItemDescription = SetItemDescriptionClient(.ItemDescription)
                Case Else
                    _invoiceItemDescription = SetItemDescription3rdParty(.ItemDescription)
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Appends the referral text after a space when the appointment has a non-empty referral whose
    ''' text is not "N/A". Otherwise the base description comes back unchanged.
    ''' </summary>
    Private Function SetItemDescriptionClient(ByVal BaseItemDescription As String) As String
        If Not System.Guid.Empty.Equals(AppointmentGUID) Then
            If IsNothing(AppointmentGUID) Then Return BaseItemDescription
            If _view.ClientEntryTypeID <> ApplicationEnums.ClientType.ThirdParty Then
                Dim aDS As New AppointmentsDataSet
                Dim aDa As IAppointmentsDataAdapter1 = DataReaderFactory.GetAppointmentsDataAdapter
                aDa.FillByAppointmentGUID(aDS, AppointmentGUID)
                If Not aDS.Appointments(0).IsAppointmentReferralGUIDNull Then
                    If Not System.Guid.Empty.Equals(aDS.Appointments(0).AppointmentReferralGUID) Then
                        Dim ri As New ReferralInfo(aDS.Appointments(0).AppointmentReferralGUID, AppointmentGUID)
                        Dim ReferralNameInfo As String = String.Format("({0})", ri.ReferralInfoString)
                        If ReferralNameInfo <> "(N/A)" Then BaseItemDescription = BaseItemDescription & String.Format(" {0}", ReferralNameInfo)
                    End If
                End If

            End If
        End If
        Return BaseItemDescription
    End Function

#Region "Properties"

    Public Property Item() As MPBF.dpSaleableItemsDataSet.ItemsRow
        Set(ByVal item As MPBF.dpSaleableItemsDataSet.ItemsRow)
            _item = item
        End Set
        Get
            Return _item
        End Get
    End Property
    Public Property ItemGUID() As System.Guid
        Get
            Return _itemGUID
        End Get
        Set(ByVal ItemGUID As System.Guid)
            _itemGUID = ItemGUID
        End Set
    End Property
    Public Property ItemSellPrice() As Decimal
        Get
            Return _ItemSellPrice
        End Get
        Set(ByVal ItemSellPrice As Decimal)
            _ItemSellPrice = ItemSellPrice
        End Set
    End Property
    ''' <summary>
    ''' Queried from the database on every access, so one method can read it several times.
    ''' </summary>
    Public ReadOnly Property InvoiceNumberingPerLocation() As Boolean
        Get
            Return _invoiceDA.GetInvoiceNumberingPerLocation()

        End Get
    End Property
    ''' <summary>
    ''' When the cache is empty the getter asks GetClientPreferredPaymentTypeGUID, which can return
    ''' empty when auto-payment is off. A non-empty cache is returned unchanged. The setter never
    ''' touches the cache; it only writes the view's payment type.
    ''' </summary>
    Public Property ClientPreferredPaymentTypeGUID() As System.Guid
        Get
            If Not IsNothing(_clientPreferredPaymentTypeGUID) Then
                If System.Guid.Empty.Equals(_clientPreferredPaymentTypeGUID) Then _clientPreferredPaymentTypeGUID = GetClientPreferredPaymentTypeGUID()
            ElseIf System.Guid.Empty.Equals(_clientPreferredPaymentTypeGUID) Then
                _clientPreferredPaymentTypeGUID = GetClientPreferredPaymentTypeGUID()
            End If
            If System.Guid.Empty.Equals(_clientPreferredPaymentTypeGUID) Then
                Return Nothing
            Else
                Return _clientPreferredPaymentTypeGUID
            End If
        End Get
        Set(ByVal clientPreferredPaymentTypeGUID As System.Guid)
            _view.ClientPaymentTypeGUID = clientPreferredPaymentTypeGUID
        End Set
    End Property
    Public Property ItemGSTApplicable() As Boolean
        Get
            Return _itemGSTApplicable
        End Get
        Set(ByVal itemGSTApplicable As Boolean)
            _itemGSTApplicable = itemGSTApplicable
        End Set
    End Property

    Public Property ItemPriceIncludesGST() As Boolean
        Get
            Return _ItemPriceIncludesGST
        End Get
        Set(ByVal ItemPriceIncludesGST As Boolean)
            _ItemPriceIncludesGST = ItemPriceIncludesGST
        End Set
    End Property

    Public Property InvoiceItemCode() As String
        Get
            Return _invoiceItemCode
        End Get
        Set(ByVal CodeValue As String)
            _invoiceItemCode = CodeValue
        End Set
    End Property

    Public Property InvoiceItemDecription() As String
        Get
            Return _invoiceItemDescription
        End Get
        Set(ByVal DescriptionValue As String)
            _invoiceItemDescription = DescriptionValue
        End Set
    End Property

    Public Property PayDS() As GeneralLedgerPaymentDataSet
        Get
            Return _payDS
        End Get
        Set(ByVal PayValue As GeneralLedgerPaymentDataSet)
            _payDS = PayValue
        End Set
    End Property

    ''' <summary>
    ''' Replaces PayDS with a new dataset of this invoice's link rows and returns that same
    ''' instance.
    ''' </summary>
    Public Function PaymentRecordsForInvoice(ByVal InvoiceGUID As System.Guid) As GeneralLedgerPaymentDataSet
        Dim GLPaymentRecordDA As IGeneralLedgerPaymentDataAdapter = DataAdapterFactory.GetGeneralLedgerPaymentDataAdapter
        PayDS = New GeneralLedgerPaymentDataSet
        GLPaymentRecordDA.FillByGLPaymentForGLGUID(PayDS, InvoiceGUID)
        Return PayDS
    End Function

    ''' <summary>
    ''' Processes pending window messages, then turns a null grand total into 0 and copies the total
    ''' into GLAmount before saving. The total comes from the view's dataset while the amount is
    ''' written to the presenter's dataset.
    ''' </summary>
    Public Sub SaveInvoice()
        Application.DoEvents()
        If _view.InvoiceDetails.GeneralLedger(0).IsInvoiceGrandTotalNull Then
            _view.InvoiceDetails.GeneralLedger(0).InvoiceGrandTotal = 0
        End If
        InvoiceGUID = _view.InvoiceDetails.GeneralLedger(0).GLGUID
        _invoiceDetails.GeneralLedger(0).GLAmount = _view.InvoiceDetails.GeneralLedger(0).InvoiceGrandTotal
        Update()
    End Sub

    ''' <summary>
    ''' The single save path for both the header and its line items.
    ''' </summary>
    Private Sub Update()
        ' Calls Update on the DataAdapter. 
        _invoiceDetailsAdapter.Update_Override(_invoiceDetails)
    End Sub

    Public Property InvoiceGUID() As Guid
        Get
            Return _invoiceGUID
        End Get
        Set(ByVal GLGUIDValue As Guid)
            If _invoiceGUID = GLGUIDValue Then
                Exit Property
            End If
            _invoiceGUID = GLGUIDValue
        End Set
    End Property
    Public Property InvoiceRow() As MPBF.InvoiceDetailsDataSet.GeneralLedgerRow
        Get
            Return _invoiceRow
        End Get
        Set(ByVal InvoiceRowValue As MPBF.InvoiceDetailsDataSet.GeneralLedgerRow)
            _invoiceRow = InvoiceRowValue
        End Set
    End Property
    Public ReadOnly Property InvoiceDetails() As MPBF.InvoiceDetailsDataSet
        Get
            Return _invoiceDetails
        End Get
    End Property

    Public Sub LoadInvoice(ByVal InvoiceGUID As Guid)

        ' Clear the dataset to remove any existing items (just in case)
        _invoiceDetails.Clear()

        ' Use the DataAdapter to populate the local dataset
        _invoiceDetailsAdapter.FillByGLGUID(_invoiceDetails, InvoiceGUID)

        _view.InvoiceDetails = _invoiceDetails
        If _invoiceDetails.GeneralLedger.Rows.Count <> 0 Then
            InvoiceRow = _invoiceDetails.GeneralLedger(0)
            'set the current _gLGUID to equal the newly selected invoice glguid
            _invoiceGUID = _invoiceDetails.GeneralLedger(0).GLGUID
            If Not _invoiceDetails.GeneralLedger(0).IsGLLocationIDNull Then
                _locationID = _invoiceDetails.GeneralLedger(0).GLLocationID
                _view.LocationID = _locationID
            End If
        Else
            InvoiceRow = Nothing
        End If
        If InvoiceRow Is Nothing Then Exit Sub
        ' Cleared first so a previously loaded invoice's payment type does not stay on the view.
        _view.ClientPaymentTypeGUID = Nothing

        If Not InvoiceRow.IsGLAutoGeneratedPaymentGUIDNull Then
            If Not InvoiceRow.GLAutoGeneratedPaymentGUID.Equals(Guid.Empty) Then
                Dim GLDS As New GeneralLedgerDataSet
                Dim GLDA As IGeneralLedgerDataAdapter1 = DataReaderFactory.GetInvoicesDataAdapter
                GLDA.FillByGLGUID(GLDS, InvoiceRow.GLAutoGeneratedPaymentGUID)
                If GLDS.GeneralLedger.Rows.Count = 1 Then _view.ClientPaymentTypeGUID = GLDS.GeneralLedger(0).GLPaymentTypeGUID
            End If

        End If
        GetAppointments()

    End Sub

    ''' <summary>
    ''' A new dataset is filled on each call and handed to the view; the presenter keeps no
    ''' reference to it.
    ''' </summary>
    Private Sub GetLocations()
        Dim da As ILocationsDataAdapter = DataAdapterFactory.GetLocationsDataAdapter()
        Dim locationDS As New MPBF.LocationsDataSet

        da.Fill(locationDS)
        _view.LocationList = locationDS

    End Sub

    Public Property InvoiceID() As Integer
        Get
            Return _invoiceID
        End Get
        Set(ByVal InvoiceIDValue As Integer)
            _invoiceID = InvoiceIDValue
        End Set
    End Property

#End Region

    Private ReadOnly Property IsNetworkVersion() As Boolean
        Get
            Return Config.getIsNetworkVersion
        End Get
    End Property
    ''' <summary>
    ''' Case Not LocationSpecific is Case False here. Any exception shows a message and returns -1,
    ''' which both Create methods check for.
    ''' </summary>
    Private Function GetInvoiceID(ByVal LocationID As Integer) As Integer
        Dim LocationSpecific As Boolean = True
        Try
            Select Case InvoiceNumberingPerLocation
                Case Not LocationSpecific
                    Return GetNextInvoiceID()
                Case LocationSpecific
                    Return GetNextInvoiceID(LocationID)
            End Select
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "GetInvoiceID")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' -1 is the marker for shared numbering, so a real location with ID -1 cannot get its own
    ''' counter.
    ''' </summary>
    Private Function GetNextInvoiceID(Optional ByVal LocationID As Integer = -1) As Integer
        Select Case LocationID
            Case -1
                Return _invoiceDA.GetNextInvoiceID()
            Case Else
                Return _invoiceDA.GetNextInvoiceIDByLocationID(LocationID)
        End Select
    End Function

    ''' <summary>
    ''' Same shared or per-location choice as GetInvoiceID, returning -1 after showing the error
    ''' when the lookup throws.
    ''' </summary>
    Public Function GetPaymentID(ByVal LocationID As Integer) As Integer
        Dim LocationSpecific As Boolean = True
        Try
            Select Case InvoiceNumberingPerLocation
                Case Not LocationSpecific
                    Return PaymentHelper.GetNextPaymentID(_invoiceDA, -1)
                Case LocationSpecific
                    Return PaymentHelper.GetNextPaymentID(_invoiceDA, LocationID)
            End Select
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "GetPaymentID")
            Return -1
        End Try
    End Function


End Class
