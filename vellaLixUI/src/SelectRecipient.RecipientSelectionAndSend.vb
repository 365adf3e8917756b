' Lets the user pick a referrer from a grid as a message recipient, add, edit or delete referrers,
' and confirm a secure messaging provider before closing with an OK result. A presenter created in
' Init fills the lookup lists and ReferrerList through the interface properties, and the toolbar
' handlers call its Save and CheckReferentialIntegrity. Edits reach the referrers table through
' ReferrersBindingSource and its CurrencyManager cm. Any column change enables Save, and the
' unsaved-changes check tests that flag. Every close passes through FormClosing, which relies on
' OKToClose and CheckedForUnsaved as set by CheckForUnsavedChanges and SelectRecipientAndSend.
Partial Public Class SelectRecipient
    Inherits DevExpress.XtraEditors.XtraForm
    Implements MPPresenter.ISelectRecipient

    ''' <summary>
    ''' Taken from ReferrersBindingSource when ReferrerList is set; the Save, Cancel and
    ''' unsaved-check paths call it, so ReferrerList must be assigned before any of them run.
    ''' </summary>
    Private WithEvents cm As CurrencyManager

    ''' <summary>
    ''' Referrer to focus when the grid loads; the parameterless constructor leaves it as
    ''' Guid.Empty, which makes grdAddress_Load show the no-referrer caption.
    ''' </summary>
    Private _referrerGUID As Guid = Guid.Empty

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Init()
    End Sub

    ''' <summary>
    ''' Used to pass referrer guid.
    ''' </summary>
    Public Sub New(ByVal ReferrerGUID As Guid)
        'This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _referrerGUID = ReferrerGUID
        ' Stored before Init so that grdAddress_Load can later focus this referrer's row.
        Init()
    End Sub

    Private Sub Init(ByVal referrerGUID As Guid)
        Init()
    End Sub

    ''' <summary>
    ''' Both constructors call this. The dialog result starts as Cancel, so any close other than a
    ''' confirmed send reports Cancel to the caller; only SelectRecipientAndSend sets OK.
    ''' </summary>
    Private Sub Init()
        Icon = My.Resources.mp16
        _presenter = New MPPresenter.SelectRecipientPresenter(Me)
        barbtnitmSave.Enabled = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Public Property Recipient() As vellaLix.MPBF.ReferrersDataSet.ReferrersRow Implements MPPresenter.ISelectRecipient.Recipient
        Get
            ' The grid is read only when no recipient is cached, so SelectRecipientAndSend clears
            ' the cache first to pick up the row focused now.
            If IsNothing(_recipient) Then
                _recipient = gvAddress.GetDataRow(gvAddress.FocusedRowHandle)
            End If
            Return _recipient
        End Get
        Set(ByVal Value As vellaLix.MPBF.ReferrersDataSet.ReferrersRow)
            _recipient = Value
        End Set
    End Property

    Public Property SecureMessagingProvider() As MPPresenter.ApplicationEnums.SecureMessagingProvider Implements MPPresenter.ISelectRecipient.SecureMessagingProvider
        Get
            Return _secureMessagingProvider
        End Get
        Set(ByVal Value As MPPresenter.ApplicationEnums.SecureMessagingProvider)
            _secureMessagingProvider = Value
        End Set
    End Property

    Public Property MessagingID() As String Implements MPPresenter.ISelectRecipient.MessagingID
        Get
            Return _messagingID
        End Get
        Set(ByVal Value As String)
            _messagingID = Value
        End Set
    End Property

    Public WriteOnly Property Titles() As MPBF.TitlesDataSet Implements MPPresenter.ISelectRecipient.Titles
        Set(ByVal Value As MPBF.TitlesDataSet)
            With Me.ReferrerTitleGUIDLookUpEdit.Properties
                .DataSource = Value.Titles
                .ValueMember = Value.Titles.TitleGUIDColumn. _
                    ColumnName
                .DisplayMember = Value.Titles.TitleColumn. _
                    ColumnName
            End With
        End Set
    End Property


    Public WriteOnly Property Postcodes() As MPBF.PostcodeDataSet Implements MPPresenter.ISelectRecipient.Postcodes
        Set(ByVal Value As MPBF.PostcodeDataSet)
            ' Binding to a DataTable uses its DefaultView, so sorting that view here lists the
            ' postcodes by suburb in the lookup.
            With Value.Postcode.DefaultView
                .Sort = "Suburb"
            End With
            With Me.ReferrerPostcodeGUIDLookUpEdit.Properties
                .DataSource = Value.Postcode
                .ValueMember = Value.Postcode.PostcodeGUIDColumn. _
                    ColumnName
                .DisplayMember = Value.Postcode.SuburbColumn. _
                    ColumnName
            End With
        End Set
    End Property

    Public WriteOnly Property ReferralSources() As MPBF.ReferralSourceDataSet Implements MPPresenter.ISelectRecipient.ReferralSources
        Set(ByVal Value As MPBF.ReferralSourceDataSet)
            With Me.ReferralSourceGUIDLookUpEdit.Properties
                .DataSource = Value.ReferralSource
                .ValueMember = Value.ReferralSource.ReferralSourceGUIDColumn. _
                    ColumnName
                .DisplayMember = Value.ReferralSource.ReferralSourceColumn. _
                    ColumnName
            End With
        End Set
    End Property

    Public WriteOnly Property SecureMessagingProviderList() As DataTable Implements MPPresenter.ISelectRecipient.SecureMessagingProviderList
        Set(ByVal Value As DataTable)
            With ReferrerSecureMessagingProviderLookupEdit.Properties
                .DataSource = Value
                ' The first column supplies the value, which the EditValueChanged handler casts to
                ' the provider enum; the second column is displayed, so the table needs at least
                ' two columns.
                .ValueMember = Value.Columns(0).ColumnName
                .DisplayMember = Value.Columns(1).ColumnName
            End With
        End Set
    End Property

    Public Property ReferrerList() As MPBF.ReferrersDataSet Implements MPPresenter.ISelectRecipient.ReferrerList
        Get
            Return _referrerList
        End Get
        Set(ByVal value As MPBF.ReferrersDataSet)
            _referrerList = value
            ' Assigning this field hooks its ColumnChanged handler, which enables Save on any edit
            ' to the table.
            _referrerListTable = _referrerList.Referrers
            ReferrersBindingSource.DataSource = _referrerList
            ReferrersBindingSource.DataMember = _referrerList.Referrers.TableName
            cm = ReferrersBindingSource.CurrencyManager

            ' An empty table leaves the position unchanged; otherwise the first referrer becomes
            ' current.
            If _referrerList.Referrers.Rows.Count > 0 Then
                cm.Position = 0
            End If
        End Set
    End Property

    Private Sub ReferrerSecureMessagingProviderLookupEdit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReferrerSecureMessagingProviderLookupEdit.EditValueChanged
        SecureMessagingProvider = CType(ReferrerSecureMessagingProviderLookupEdit.EditValue, MPPresenter.ApplicationEnums.SecureMessagingProvider)
        ' Only the ID field for the chosen provider is enabled; for example, choosing A enables
        ' the ArgusEmailAddress item and disables the ReferralNet and MedicalObjects items.
        ItemForArgusEmailAddress.Control.Enabled = SecureMessagingProvider = MPPresenter.ApplicationEnums.SecureMessagingProvider.A
        ItemForReferralNetUserID.Control.Enabled = SecureMessagingProvider = MPPresenter.ApplicationEnums.SecureMessagingProvider.R
        ItemForMedicalObjectsUserID.Control.Enabled = SecureMessagingProvider = MPPresenter.ApplicationEnums.SecureMessagingProvider.M
    End Sub

    Private Sub barbtnitmSave_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmSave.ItemClick
        ' Pushes the pending edit of the current row into the table before the presenter saves, so
        ' the last typed value is included.
        cm.EndCurrentEdit()
        _presenter.Save()
        barbtnitmSave.Enabled = False
    End Sub

    Private Sub barbtnitmCancel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmCancel.ItemClick
        ' Discards only the pending edit of the current row; column changes committed earlier keep
        ' Save enabled, so Close can still bring up the unsaved-changes prompt.
        cm.CancelCurrentEdit()
        Me.Close()
    End Sub

    Private Sub CheckForUnsavedChanges()
        ' Committing first can raise ColumnChanged and enable Save, so the prompt below also
        ' covers an edit still in progress.
        cm.EndCurrentEdit()
        OKToClose = False
        If barbtnitmSave.Enabled Then
            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("There are changes that have not been saved" + vbCrLf + "Save now?", "Un-saved changes detected", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Select Case result
                Case Windows.Forms.DialogResult.Yes
                    _presenter.Save()
                Case Windows.Forms.DialogResult.No
                    ' No keeps the edits in the dataset but clears the flag, so later checks do
                    ' not ask again.
                    barbtnitmSave.Enabled = False
                ' Cancel, or dismissing the box, leaves OKToClose False, so the caller keeps the
                ' form open.
                Case Else
                    OKToClose = False
                    Exit Sub

            End Select
        End If
        OKToClose = True
    End Sub

    Private Sub SelectRecipient_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' SelectRecipientAndSend sets CheckedForUnsaved after its own check, so its Close reuses
        ' that OKToClose result and does not prompt twice.
        If Not CheckedForUnsaved Then
            CheckForUnsavedChanges()
        End If
        If Not OKToClose Then
            e.Cancel = True
        End If
    End Sub

    Private Sub barbtnitmNew_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmNew.ItemClick
        ReferrersBindingSource.AddNew()
        ' A BindingSource's AddNew makes the new row (a data view's last) the current one; Mono's leaves the position where it was.
        ReferrersBindingSource.Position = ReferrersBindingSource.Count - 1
    End Sub

    Private Sub barbtnitmDelete_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmDelete.ItemClick
        ' When the presenter's check fails, the row stays and only the message is shown.
        If Not _presenter.CheckReferentialIntegrity Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Cannot delete a Referrer that is attached to a Client", "vellaLix", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ReferrersBindingSource.RemoveCurrent()
        ' Removing a row raises no ColumnChanged, so Save has to be enabled here directly.
        barbtnitmSave.Enabled = True
    End Sub

    Public ReadOnly Property RecipientGUID() As Guid Implements MPPresenter.ISelectRecipient.RecipientGUID
        Get
            Dim value = gvAddress.GetFocusedRowCellValue("ReferrerGUID")
            ' For a Guid, Nothing is Guid.Empty, so a missing cell value yields Guid.Empty; any
            ' other value is converted from Object to Guid.
            If IsNothing(value) Then
                Return Nothing
            End If
            Return value
        End Get
    End Property

    Private Sub barbtnitmSend_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmSend.ItemClick
        SelectRecipientAndSend()
    End Sub

    Private Sub _referrerListTable_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles _referrerListTable.ColumnChanged
        ' Fires for every column change, including changes made in code or on a newly added row;
        ' this is how edits enable Save.
        barbtnitmSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Double-clicking the grid does the same as the Send button.
    ''' </summary>
    Private Sub gvAddress_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gvAddress.DoubleClick
        SelectRecipientAndSend()
    End Sub

    Private Sub SelectRecipientAndSend()
        CheckForUnsavedChanges()
        If Not OKToClose Then
            Exit Sub
        End If
        ' Marks the unsaved check as done for the Close at the end; each early exit below resets
        ' it so that a later close checks again.
        CheckedForUnsaved = True
        Dim proceed As DialogResult = DialogResult.No
        ' Clearing the cache makes the Recipient getter read the currently focused grid row; if
        ' the grid gives no row, the send stops here.
        Recipient = Nothing
        If IsNothing(Recipient) Then
            CheckedForUnsaved = False
            Exit Sub
        End If
        Dim recipientName As String = Recipient.ReferrerFullNameAndTitle
        Dim providerName As String
        ' Maps the provider chosen in the lookup to a display name; for example, R gives
        ' ReferralNet, and any other value leaves the name empty, which stops the send.
        Select Case SecureMessagingProvider
            Case MPPresenter.ApplicationEnums.SecureMessagingProvider.A
                providerName = "Argus"
            Case MPPresenter.ApplicationEnums.SecureMessagingProvider.M
                providerName = "Medical Objects"
            Case MPPresenter.ApplicationEnums.SecureMessagingProvider.R
                providerName = "ReferralNet"
            Case Else
                providerName = ""
        End Select
        If String.IsNullOrEmpty(providerName) Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No Secure Messaging Provider selected" + vbCrLf + _
                "Cannot send message", "No Secure Messaging Provider", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            CheckedForUnsaved = False
            Exit Sub
        End If
        proceed = DialogResult.No
        ' For provider A the prompt reads "Send to", then the referrer's full name and title, a
        ' line break, and "Via Argus?".
        proceed = DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Send to {0}{1}Via {2}?", recipientName, vbCrLf, providerName), "Confirm details...", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If proceed <> DialogResult.Yes Then
            CheckedForUnsaved = False
            Exit Sub
        End If

        ' OK is set only after the user confirms; FormClosing then lets the form close, because
        ' OKToClose was set True above and CheckedForUnsaved skips a second check.
        DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    Private Sub grdAddress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdAddress.Load
        ' When the constructor supplied no referrer GUID, no row is focused and only the caption
        ' is set.
        If Guid.Empty.Equals(_referrerGUID) Then
            baritmReferrerInfo.Caption = "No referrer found."
            Exit Sub
        End If
        Dim referrerRow As MPBF.ReferrersDataSet.ReferrersRow = ReferrerList.Referrers.FindByReferrerGUID(_referrerGUID)
        ' The row's index in the table is converted to a grid row handle, because the view focuses
        ' rows by handle.
        Dim referrerRowPosition As Integer = ReferrerList.Referrers.Rows.IndexOf(referrerRow)
        gvAddress.FocusedRowHandle = gvAddress.GetRowHandle(referrerRowPosition)
        baritmReferrerInfo.Caption = String.Format("Current referrer - {0}", ReferrerList.Referrers.FindByReferrerGUID(_referrerGUID).ReferrerFullNameAndTitle)
    End Sub

End Class
