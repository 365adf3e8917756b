' Loads, creates, deletes and saves a single payment ledger row for a payment view. The
' constructor first fills the user, payment-type, client and third-party lists into the view.
' Payment numbers come from the ledger adapter, either as one global counter or per location. That
' choice is read once and cached in two flags that GetPaymentID and ResetNextIDNumberOnDeletion
' share. CreateNewPayment reserves the next number before it builds the row. DeletePayment saves
' the deletion and then may hand that number back. SavePayment writes the current _paymentList and
' asks the view to resync.
Imports vellaLix.MPBF
Imports MPCoreUtilities.Guids
Imports MPCoreUtilities.Dates
Imports MPLicense

<Serializable()> _
Public Class PaymentPresenter

    Private _view As IPayment


    Private _userList As dpUserListDataSet
    Private _paymentTypesList As PaymentTypesDataSet
    Private _clientList As dpClientListDataSet

    Private _thirdPartyList As dpClientListDataSet
    Private _paymentList As GeneralLedgerDataSet
    Private _paymentGUID As Guid
    Private _clientInvoices As dpClientInvoicesDataSet

    ''' <summary>
    ''' This adapter is used both to load a payment by GUID and to write _paymentList back.
    ''' </summary>
    Dim daPayment As vellaLix.MPBF.IGeneralLedgerDataAdapter1 = DataReaderFactory.GetInvoicesDataAdapter
    Private _paymentID As Integer
    Private _paymentRow As GeneralLedgerDataSet.GeneralLedgerRow
    Private _preferredPaymentTypeGUID As Guid
    ''' <summary>
    ''' IncrementNextGLID reads this flag without loading it. If it has not been loaded yet, it is
    ''' False and the global counter is used.
    ''' </summary>
    Private _invoiceNumberingPerLocation As Boolean
    ''' <summary>
    ''' This guard means the per-location setting is queried at most once per presenter.
    ''' </summary>
    Private _invoiceNumberingPerLocationLoaded As Boolean

    Public Sub New(ByVal view As IPayment)
        ' The public constructor starts from empty datasets that the fill methods populate.
        Me.New(view, New dpUserListDataSet, New PaymentTypesDataSet, New dpClientListDataSet)
    End Sub
    Private Sub New(ByVal view As IPayment, ByVal UserList As dpUserListDataSet, ByVal PaymentTypesList As PaymentTypesDataSet, ByVal ClientList As dpClientListDataSet)

        _view = view
        _userList = UserList
        _paymentTypesList = PaymentTypesList
        _clientList = ClientList

        ' Building a presenter therefore queries the database for all four lists at once.
        Init()
    End Sub

    Private Sub Init()
        GetUsers()
        GetPaymentTypes()
        GetClients()
        GetThirdPartyList()

    End Sub

    Private Sub GetUsers()
        Dim da As IdpUserListDataAdapter = DataAdapterFactory.GetdpUserListDataAdapter()

        ' The list is cleared before the fill so that repeated loads do not pile up rows.
        _userList.Clear()
        da.Fill(_userList, False)
        _view.UsersList = _userList

    End Sub

    Private Sub GetPaymentTypes()
        Dim da As IPaymentTypesDataAdapter = DataAdapterFactory.GetPaymentTypesDataAdapter
        _paymentTypesList.Clear()
        da.Fill(_paymentTypesList)
        _view.PaymentTypesList = _paymentTypesList

    End Sub

    Private Sub GetClients()
        Dim da As IdpClientListDataAdapter = DataAdapterFactory.GetdpClientListDataAdapter
        _clientList.Clear()
        ' This uses the same adapter as GetThirdPartyList; only the second argument differs, 1
        ' here and 3 there.
        da.Fill(_clientList, 1, 0, Config.IncludeInactiveClientsInClientList, False)
        _view.ClientList = _clientList

    End Sub

    Private Sub GetThirdPartyList()
        Dim da As IdpClientListDataAdapter = DataAdapterFactory.GetdpClientListDataAdapter
        ' A new dataset is created here instead of clearing, so the view gets a fresh object on
        ' each call.
        _thirdPartyList = New dpClientListDataSet
        da.Fill(_thirdPartyList, 3, 0, Config.IncludeInactiveClientsInClientList, False)

        _view.ThirdPartyList = _thirdPartyList
    End Sub

    Public Sub GetPayment(ByVal PaymentGUID As Guid)
        _paymentList = New GeneralLedgerDataSet
        daPayment.FillByGLGUID(_paymentList, PaymentGUID)
        _view.PaymentList = _paymentList
        ' If the GUID matches no row, the view gets an empty list and the client invoices are left
        ' as they were.
        If _paymentList.GeneralLedger.Count > 0 Then
            GetClientInvoiceNumbers(_paymentList.GeneralLedger(0).ClientGUID)
        End If


    End Sub

    Public Sub GetClientInvoiceNumbers(ByVal ClientGUID As Guid)
        _clientInvoices = New dpClientInvoicesDataSet
        Dim da As IdpClientInvoicesDataAdapter = DataAdapterFactory.GetdpClientInvoicesDataAdapter
        da.Fill(_clientInvoices, ClientGUID, 2)

        _view.ClientInvoices = _clientInvoices

    End Sub

    Private Sub GetPreferredPaymentType()
        'get the preferred payment type for the client and use it when adding a new payment
        Dim cdr As IClientDetailsDataReader = DataReaderFactory.GetClientDetailsDataReader
        Dim dr As IDataReader = cdr.OpenByClientGUID(_view.ClientGUID)
        ' AndAlso makes sure IsDBNull is checked only after a row was read. With no row or a null
        ' value, the Guid falls back to Nothing, which is Guid.Empty.
        If dr.Read AndAlso Not dr.IsDBNull(dr.GetOrdinal("PreferredPaymentTypeGUID")) Then
            Me.PreferredPaymentTypeGUID = dr.Item("PreferredPaymentTypeGUID")
        Else
            Me.PreferredPaymentTypeGUID = Nothing
        End If
        dr.Close()

    End Sub

    Public Sub DeletePayment()
        If _paymentList IsNot Nothing AndAlso _paymentList.GeneralLedger.Count > 0 Then
            ' The GLID is captured before Delete, because a deleted DataRow's current values can
            ' no longer be read.
            Dim PaymentID As Integer = _paymentList.GeneralLedger(0).GLID
            _paymentList.GeneralLedger(0).Delete()
            ' Saving first removes the row from the database before the counter is checked.
            SavePayment()
            'need to check if we need to adjust the current invoice ID after a deletion
            ResetNextIDNumberOnDeletion(TransactionType.Payment, PaymentID)
        End If
    End Sub

    ''' <summary>
    ''' If the counter's next number is exactly one past the deleted ID, that ID was the last one
    ''' issued and is handed back. For example, deleting 57 with next 58 resets the counter to 57,
    ''' while next 60 leaves it alone.
    ''' </summary>
    Private Sub ResetNextIDNumberOnDeletion(ByVal TransactionType As TransactionType, ByVal ID As Integer)
        Dim da As vellaLix.MPBF.IGeneralLedgerDataAdapter1 = DataReaderFactory.GetInvoicesDataAdapter
        Dim NextID As Integer
        If Not _invoiceNumberingPerLocationLoaded Then
            _invoiceNumberingPerLocation = da.GetInvoiceNumberingPerLocation()
            _invoiceNumberingPerLocationLoaded = True
        End If
        Select Case _invoiceNumberingPerLocation
            Case False
                NextID = getNextPaymentID(da)
            Case True
                NextID = getNextPaymentID(da, Me._view.LocationID)
        End Select

        If NextID = ID + 1 Then
            Dim numUpdate As New InvoiceNumberUpdater

            Select Case _invoiceNumberingPerLocation
                Case False
                    numUpdate.ProcessNewID(TransactionType, -1, ID)
                Case True
                    numUpdate.ProcessNewID(TransactionType, Me._view.LocationID, ID)
                Case Else
            End Select

        Else
            'do nothing
        End If

    End Sub

    ''' <summary>
    ''' This sets the counter to the number after ID; for example, ID 57 makes the next number 58.
    ''' </summary>
    Public Sub IncrementNextGLID(ByVal TransactionType As TransactionType, ByVal ID As Integer)
        Dim numUpdate As New InvoiceNumberUpdater
        Select Case _invoiceNumberingPerLocation
            Case False
                numUpdate.ProcessNewID(TransactionType, -1, ID + 1)
            Case True
                numUpdate.ProcessNewID(TransactionType, Me._view.LocationID, ID + 1)
        End Select


    End Sub

    Public Function CreateNewPayment() As Integer
        _paymentID = Me.GetPaymentID

        ' -1 is GetPaymentID's failure value, so no row is built and the view is left untouched.
        If _paymentID = -1 Then Return -1

        'the increment is being done in the same transaction as the invoice is being created, so this avoids the potential duplicate key being 
        'written to the database by increasing the next number immediately.
        IncrementNextGLID(TransactionType.Payment, _paymentID)

        ' The preferred payment type is looked up afresh for the view's current client on each new
        ' payment.
        GetPreferredPaymentType()
        ' A new dataset drops any payment loaded earlier, so a later SavePayment writes only this
        ' new row.
        _paymentList = New GeneralLedgerDataSet
        Me.PaymentRow = _paymentList.GeneralLedger.NewGeneralLedgerRow


        With Me.PaymentRow
            .ClientGUID = _view.ClientGUID
            .GLEntryCreatedBy = _view.CurrentUser
            .GLTransactionDateTime = Date.Now
            .GLAmount = 0.0
            .GLPaymentTypeGUID = _preferredPaymentTypeGUID
            .GLID = _paymentID
            .GLPaymentBanked = False
            .GLLocationID = Me._view.LocationID
            .GLTransactionTypeID = TransactionType.Payment
        End With

        ' The row is in the Added state, so SavePayment inserts it.
        _paymentList.GeneralLedger.AddGeneralLedgerRow(Me.PaymentRow)

        Me._view.PaymentList = _paymentList

        Return _paymentID
    End Function

    Public Property PaymentRow() As GeneralLedgerDataSet.GeneralLedgerRow
        Get
            Return _paymentRow
        End Get
        Set(ByVal value As GeneralLedgerDataSet.GeneralLedgerRow)
            _paymentRow = value
        End Set
    End Property

    Public ReadOnly Property PaymentList() As GeneralLedgerDataSet
        Get
            Return _paymentList
        End Get
    End Property

    ''' <summary>
    ''' The adapter writes the changed rows in _paymentList, and then the view is told to resync its
    ''' payments.
    ''' </summary>
    Public Sub SavePayment()

        'this is slighty different from the usual method as the payment table is narrower.
        daPayment.Update_Override(_paymentList)
        _view.SyncPayments()

    End Sub

    Public Property PreferredPaymentTypeGUID() As Guid
        Get
            Return _preferredPaymentTypeGUID
        End Get
        Set(ByVal value As Guid)
            _preferredPaymentTypeGUID = value
        End Set
    End Property


    Public Property PaymentGUID() As Guid
        Get
            Return _paymentGUID
        End Get
        Set(ByVal value As Guid)
            _paymentGUID = value
        End Set
    End Property

    Private ReadOnly Property IsNetworkVersion() As Boolean
        Get
            Return Config.getIsNetworkVersion
        End Get
    End Property

    ''' <summary>
    ''' The adapter is fetched again on every call.
    ''' </summary>
    Private payDA As IGeneralLedgerDataAdapter1
    Public Function GetPaymentID() As Integer
        payDA = DataReaderFactory.GetInvoicesDataAdapter()

        Try
            If Not _invoiceNumberingPerLocationLoaded Then
                _invoiceNumberingPerLocation = payDA.GetInvoiceNumberingPerLocation()
                _invoiceNumberingPerLocationLoaded = True
            End If

            ' For per-location numbering the view's LocationID is passed in. Otherwise the
            ' helper's default of -1 selects the global counter.
            Select Case _invoiceNumberingPerLocation
                Case False
                    Return getNextPaymentID(payDA)
                Case True
                    Return getNextPaymentID(payDA, _view.LocationID)
            End Select

        Catch ex As Exception
            ' Any exception, whether from the setting lookup or the number lookup, ends up as a
            ' message box and -1, and CreateNewPayment treats that as an abort.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "GetPaymentID")
            Return -1

        End Try
    End Function


End Class
