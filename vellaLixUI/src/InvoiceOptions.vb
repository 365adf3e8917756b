' Edits invoicing options and passes each change along, either to a presenter or to the LANNEVEL
' settings. The constructor builds the presenter with this view. The presenter pushes values in
' through the interface properties, whose setters update controls with their change handlers
' detached, while user edits flow through those handlers to the presenter's Set methods. An
' OptionsAdminAuthorise dialog must return OK before the numbering buttons act or the
' price-editing box may change. The template folder picker writes the folder at once and refills
' the template lists, while the remaining file and display controls move only through LoadSettings
' and SaveSettings.
Imports vellaLix.MPBF
Imports vellaLix.UI.My.MyApplication
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports System.ComponentModel

''' <summary>
''' Options page for invoicing. Toggle values go to the presenter as they change; file, template and
''' display settings go to LANNEVEL only through LoadSettings and SaveSettings.
''' </summary>
Public Class InvoiceOptions
    Implements MPPresenter.IInvoiceOptions

    ''' <summary>
    ''' Backing value for MYOBDepositAccNo. It is kept in step with txtMYOBDepositAccNo by the
    ''' property setter and that box's change handler.
    ''' </summary>
    Private _mYOBDepositAccNo As String
    ''' <summary>
    ''' Stays Nothing when the view is built by the parameterless constructor or in design mode,
    ''' which is why every handler below checks it before calling.
    ''' </summary>
    Dim presenter As MPPresenter.InvoiceOptionsPresenter
    ''' <summary>
    ''' The options window that hosts this page; UpdateNextID clears its TopMost flag.
    ''' </summary>
    Dim _parent As OptionsView

#Region " Windows Form Designer generated code "

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only this constructor creates the presenter and attaches the price-editing handlers, so a
    ''' page built with New() never asks for authorisation on that box and never reports to a
    ''' presenter.
    ''' </summary>
    Public Sub New(ByVal InvoiceOPtionsParent As OptionsView)
        InitializeComponent()
        If Not DesignMode Then
            _parent = InvoiceOPtionsParent
            Me.presenter = New MPPresenter.InvoiceOptionsPresenter(Me)
            ' The EditValueChanging handler runs the authorisation check before the change is
            ' applied, and this EditValueChanged handler reports the value once it has been
            ' accepted.
            AddHandler chkAllowInvoicePriceEditing.EditValueChanged, AddressOf chkAllowInvoicePriceEditing_EditValueChanged
            AddHandler chkAllowInvoicePriceEditing.EditValueChanging, AddressOf chkAllowInvoicePriceEditing_EditValueChanging
        End If
    End Sub

#End Region


#Region " Properties "

    Private InvoiceImageList As New ArrayList
    Private SelectedImageIndex As Integer

    Event EditReceipt()

    ''' <summary>
    ''' Reads and writes the same LANNEVEL setting that ddStandardInvoice loads and saves.
    ''' </summary>
    Property SelectedInvoice() As String
        Get
            Return LANNEVEL.InvoiceFile
        End Get
        Set(ByVal Value As String)
            LANNEVEL.InvoiceFile = Value

        End Set
    End Property

    ''' <summary>
    ''' Folder resolved by the last LoadInvoiceTemplates call.
    ''' </summary>
    Dim TemplateLocation As String
    Dim _allowInvoicePriceEditing As Boolean

    Public Property AllowInvoicePriceEditing() As Boolean Implements MPPresenter.IInvoiceOptions.AllowInvoicePriceEditing
        Get
            Return _allowInvoicePriceEditing
        End Get
        Set(ByVal Value As Boolean)
            ' Unlike the other interface setters here, this one leaves the control's handlers
            ' attached while it sets EditValue.
            _allowInvoicePriceEditing = Value
            Me.chkAllowInvoicePriceEditing.EditValue = Value
        End Set
    End Property

    Private Sub btnChangePaymentNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangePaymentNo.Click
        Dim auth As New OptionsAdminAuthorise
        Dim res As DialogResult = auth.ShowDialog(Me)
        auth.Dispose()
        If res = DialogResult.OK Then
            ' The dialog is disposed before its result is used; the result was already copied into
            ' res.
            Me.UpdateNextID(MPBF.TransactionType.Payment)
        End If
    End Sub

    Private Sub chkWatermark_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWatermark.CheckedChanged
        ' LoadSettings sets chkWatermark, so the text box's enabled state also follows the loaded
        ' setting.
        txtWatermark.Enabled = chkWatermark.Checked
    End Sub

    Sub LoadInvoiceTemplates()
        TemplateLocation = LANNEVEL.InvoiceTemplateLocation
        ' An empty setting falls back to the InvoiceTemplates folder under LANNEVEL.TemplateLocation.
        ' That default is written back to LANNEVEL at once.
        If String.IsNullOrEmpty(TemplateLocation) Then
            TemplateLocation = System.IO.Path.Combine(LANNEVEL.TemplateLocation, "InvoiceTemplates")
            LANNEVEL.InvoiceTemplateLocation = TemplateLocation
        End If

        ' A missing folder leaves both drop-downs with whatever items they already held.
        If Not System.IO.Directory.Exists(TemplateLocation) Then Exit Sub

        ' BeginUpdate and EndUpdate batch the item changes so each list redraws once.
        ddStandardInvoice.Properties.BeginUpdate()
        ddThirdPartyInvoice.Properties.BeginUpdate()
        ddStandardInvoice.Properties.Items.Clear()
        ddThirdPartyInvoice.Properties.Items.Clear()
        For Each file As String In System.IO.Directory.GetFiles(TemplateLocation)
            ' The test is a case-sensitive suffix match on the full path, so both drop-downs
            ' receive the same list in the order GetFiles returns.
            If file.EndsWith("repx") Then
                Me.ddStandardInvoice.Properties.Items.Add(System.IO.Path.Combine(TemplateLocation, file))
                Me.ddThirdPartyInvoice.Properties.Items.Add(System.IO.Path.Combine(TemplateLocation, file))
            End If
        Next
        ddStandardInvoice.Properties.EndUpdate()
        ddThirdPartyInvoice.Properties.EndUpdate()


    End Sub
    Private Sub btnChangeInvoiceNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeInvoiceNo.Click
        Dim auth As New OptionsAdminAuthorise
        Dim res As DialogResult = auth.ShowDialog(Me)
        auth.Dispose()
        If res = DialogResult.OK Then
            Me.UpdateNextID(MPBF.TransactionType.Invoice)
        End If

    End Sub
    Private Sub UpdateNextID(ByVal TransactionType As TransactionType)

        ' TopMost is cleared on the parent before ProcessNewID runs and is not set back here.
        Me._parent.TopMost = False
        Dim NewID = New MPPresenter.InvoiceNumberUpdater
        ' A key of -1 means all locations, matching the first row built by Locations. Picking the
        ' "<ALL>" row also gives -1 through the lookup, since that row's ID is -1.
        If Me.ddLocation.Text = "<All>" Then
            NewID.ProcessNewID(TransactionType, -1)
        Else
            ' Any other entry is mapped from its display text back to its LocationID. Two
            ' locations with the same name would resolve to whichever matches first.
            NewID.ProcessNewID(TransactionType, Me.ddLocation.Properties.GetKeyValueByDisplayText(Me.ddLocation.Text))
        End If


    End Sub

    Private Sub txtPracticeLogo_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPracticeLogo.ButtonClick
        Dim openFileDialog1 As New OpenFileDialog

        With openFileDialog1

            .InitialDirectory = LANNEVEL.InvoiceTemplateLocation
            .Multiselect = False

            .DefaultExt = "jpg"

            ' The second filter entry lets any file be chosen, so the box may hold a path that is
            ' not an image.
            .Filter = "Image Files(*.BMP;*.JPG;*.JPEG;*.PNG;*.GIF)|*.BMP;*.JPG;*.JPEG;*.PNG;*.GIF|All files (*.*)|*.* "

            .Title = "Please select your logo file..."
            .SupportMultiDottedExtensions = False
            .ShowReadOnly = False
            .ShowHelp = False

            If .ShowDialog() = DialogResult.OK Then

                ' Only the box is updated. The path reaches LANNEVEL when SaveSettings runs.
                txtPracticeLogo.Text = openFileDialog1.FileName
            End If

        End With
        openFileDialog1.Dispose()
    End Sub

    Private Sub btnPaymentTemplate_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnPaymentTemplate.ButtonClick
        Dim openFileDialog1 As New OpenFileDialog

        With openFileDialog1

            .InitialDirectory = LANNEVEL.InvoiceTemplateLocation
            .Multiselect = False

            .DefaultExt = "repx"

            .Filter = "Template Files(*.repx)|*.repx"

            .Title = "Please select your Payment Template..."
            .SupportMultiDottedExtensions = False
            .ShowReadOnly = False
            .ShowHelp = False

            If .ShowDialog() = DialogResult.OK Then
                ' Only the box is updated. The path reaches LANNEVEL when SaveSettings runs.
                btnPaymentTemplate.Text = openFileDialog1.FileName
            End If

        End With
        openFileDialog1.Dispose()
    End Sub

    Private Sub btnReceiptTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Anything listening to EditReceipt handles the receipt template; nothing here opens it.
        RaiseEvent EditReceipt()
    End Sub

#End Region


    Private _invoiceNumberingPerLocation As Boolean
    Public Property InvoiceNumberingPerLocation() As Boolean Implements MPPresenter.IInvoiceOptions.InvoiceNumberingPerLocation
        Get
            Return _invoiceNumberingPerLocation
        End Get
        Set(ByVal Value As Boolean)
            _invoiceNumberingPerLocation = Value
            ' Detaching matters because the handler flips the field instead of reading the box.
            ' For example, with the field False and Value True, the field is set True, then the
            ' Checked change would flip it back to False and report False to the presenter.
            RemoveHandler Me.chkUseDiffInvNosPerLocation.CheckedChanged, AddressOf Me.chkUseDiffInvNosPerLocation_CheckedChanged
            Me.chkUseDiffInvNosPerLocation.Checked = Value
            ' The location drop-down follows the stored flag, so it is disabled whenever numbering
            ' per location is off.
            Me.EnableLocationControls()
            AddHandler Me.chkUseDiffInvNosPerLocation.CheckedChanged, AddressOf Me.chkUseDiffInvNosPerLocation_CheckedChanged
        End Set
    End Property

    Private _allowMultipleCLientsPerInvoice As Boolean
    Public Property AllowMultipleClientsPerInvoice() As Boolean Implements MPPresenter.IInvoiceOptions.AllowMultipleClientsPerInvoice
        Get
            Return _allowMultipleCLientsPerInvoice
        End Get
        Set(ByVal Value As Boolean)
            _allowMultipleCLientsPerInvoice = Value
            ' The handler has no Handles clause, so it is attached only here. Until this property
            ' is first set, ticking the box changes nothing and reaches no presenter.
            RemoveHandler Me.chkMultipleClientsPerThirdPartyInvoice.CheckedChanged, AddressOf Me.chkMultipleClientsPerThirdPartyInvoice_CheckedChanged
            Me.chkMultipleClientsPerThirdPartyInvoice.Checked = Value
            AddHandler Me.chkMultipleClientsPerThirdPartyInvoice.CheckedChanged, AddressOf Me.chkMultipleClientsPerThirdPartyInvoice_CheckedChanged
        End Set
    End Property

    Private Sub chkMultipleClientsPerThirdPartyInvoice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' This goes through the property setter, which detaches and reattaches this same handler.
        ' The box already holds the value, so no second event follows.
        Me.AllowMultipleClientsPerInvoice = Me.chkMultipleClientsPerThirdPartyInvoice.Checked
        If Not Me.presenter Is Nothing Then Me.presenter.SetMultipleClientsPerThirdPartyInvoice(Me.AllowMultipleClientsPerInvoice)
    End Sub

    Private Sub EnableLocationControls()
        Me.ddLocation.Enabled = _invoiceNumberingPerLocation
    End Sub

    Private Sub chkUseDiffInvNosPerLocation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseDiffInvNosPerLocation.CheckedChanged
        ' The field is toggled rather than read from the box. It matches the box only while every
        ' programmatic change goes through InvoiceNumberingPerLocation, which detaches this
        ' handler.
        _invoiceNumberingPerLocation = Not _invoiceNumberingPerLocation
        Me.EnableLocationControls()
        If Not Me.presenter Is Nothing Then Me.presenter.SetInvoiceNumberingPerLocation(_invoiceNumberingPerLocation)
    End Sub

    Private Sub chkAllowInvoicePriceEditing_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _allowInvoicePriceEditing = Me.chkAllowInvoicePriceEditing.Checked
        If Not presenter Is Nothing Then Me.presenter.SetAllowInvoicePriceEditing(_allowInvoicePriceEditing)

    End Sub


    ''' <summary>
    ''' Rebuilds the location drop-down's source on each assignment as a two-column ID/Value table.
    ''' An "&lt;ALL&gt;" row with ID -1 always comes first, followed by one row per location in
    ''' dataset order. An empty dataset leaves only the "&lt;ALL&gt;" row.
    ''' </summary>
    Public WriteOnly Property Locations() As LocationsDataSet Implements MPPresenter.IInvoiceOptions.Locations
        Set(ByVal value As LocationsDataSet)
            Dim NewTable As New DataTable()
            Dim IDColumn As New DataColumn("ID", Type.GetType("System.Int32"))
            Dim ValueColumn As New DataColumn("Value", Type.GetType("System.String"))

            NewTable.Columns.Add(IDColumn)
            NewTable.Columns.Add(ValueColumn)

            Dim NewRow As DataRow = NewTable.NewRow()
            NewRow(0) = -1
            NewRow(1) = "<ALL>"
            NewTable.Rows.Add(NewRow)

            For Each row As LocationsDataSet.LocationsRow In value.Locations
                NewRow = NewTable.NewRow()
                NewRow(0) = row.LocationID
                NewRow(1) = row.Location
                NewTable.Rows.Add(NewRow)
            Next

            With Me.ddLocation.Properties
                .DisplayMember = "Value"
                .ValueMember = "ID"
                .DataSource = NewTable
            End With


        End Set
    End Property

    Private _confirmInvoicePrintedOK As Boolean
    Private Sub chkInvoicePrintedConfirmation_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInvoicePrintedConfirmation.EditValueChanged
        ' This handler is wired by its Handles clause from the start, so it also runs for user
        ' clicks made before the presenter sets the property.
        _confirmInvoicePrintedOK = Me.chkInvoicePrintedConfirmation.Checked
        If Not presenter Is Nothing Then Me.presenter.SetConfirmInvoicePrintedOK(_confirmInvoicePrintedOK)
    End Sub


    Public Property ConfirmInvoicePrintedOK() As Boolean Implements MPPresenter.IInvoiceOptions.ConfirmInvoicePrintedOK
        Get
            Return _confirmInvoicePrintedOK
        End Get
        Set(ByVal Value As Boolean)
            ' Detached so that a value pushed in by the presenter is not sent straight back to it
            ' through SetConfirmInvoicePrintedOK.
            RemoveHandler Me.chkInvoicePrintedConfirmation.EditValueChanged, AddressOf Me.chkInvoicePrintedConfirmation_EditValueChanged
            Me.chkInvoicePrintedConfirmation.Checked = Value
            _confirmInvoicePrintedOK = Value
            AddHandler Me.chkInvoicePrintedConfirmation.EditValueChanged, AddressOf Me.chkInvoicePrintedConfirmation_EditValueChanged
        End Set
    End Property

    ''' <summary>
    ''' Copies LANNEVEL into the controls without refilling the template drop-downs. The stored file
    ''' names are set as edit values whether or not they appear in the lists.
    ''' </summary>
    Public Sub LoadSettings()
        With LANNEVEL
            Me.btnInvoiceTemplateLocation.EditValue = .InvoiceTemplateLocation
            Me.ddStandardInvoice.EditValue = .InvoiceFile
            Me.ddThirdPartyInvoice.EditValue = .ThirdPartyInvoiceFile
            Me.txtPracticeLogo.EditValue = .PracticeLogoFile
            Me.btnPaymentTemplate.EditValue = .PaymentTemplate
            Me.chkAutoGeneratePayment.Checked = .PaymentAutoGenerate
            ' The three EditValue-based check boxes take the setting's value directly.
            Me.chkShowTALREDEXLogo.EditValue = .APDLogo
            Me.chkWatermark.EditValue = .DisplayInvoiceWatermark
            Me.txtWatermark.EditValue = .WatermarkText
            Me.rgrpPaymentPaperSize.EditValue = .PaymentReceiptPaperSize
            Me.chkInvoicesUseClientID.EditValue = .InvoicesUseClientID
            Me.ceAutoClose3rdPartyInvoices.Checked = .AutoClose3rdPartyInvoices
        End With
    End Sub

    ''' <summary>
    ''' Writes every control back to LANNEVEL in one pass. A template folder already stored by the
    ''' folder picker is written again from the box's edit value.
    ''' </summary>
    Public Sub SaveSettings()
        With LANNEVEL
            ' EditValue is an Object, so each assignment relies on Visual Basic's implicit
            ' conversion to the setting's type.
            .InvoiceTemplateLocation = btnInvoiceTemplateLocation.EditValue
            .InvoiceFile = ddStandardInvoice.EditValue
            .ThirdPartyInvoiceFile = ddThirdPartyInvoice.EditValue
            .PracticeLogoFile = Me.txtPracticeLogo.EditValue
            .PaymentTemplate = Me.btnPaymentTemplate.EditValue
            .PaymentAutoGenerate = Me.chkAutoGeneratePayment.Checked
            .APDLogo = Me.chkShowTALREDEXLogo.EditValue
            .DisplayInvoiceWatermark = Me.chkWatermark.EditValue
            .WatermarkText = Me.txtWatermark.EditValue
            .PaymentReceiptPaperSize = Me.rgrpPaymentPaperSize.EditValue
            .InvoicesUseClientID = Me.chkInvoicesUseClientID.EditValue
            .AutoClose3rdPartyInvoices = Me.ceAutoClose3rdPartyInvoices.Checked
        End With
    End Sub

    Private Sub chkAllowInvoicePriceEditing_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
        Dim auth As New OptionsAdminAuthorise
        Dim res As DialogResult = auth.ShowDialog(Me)
        auth.Dispose()
        ' Cancelling keeps the box at its old value, so EditValueChanged does not fire and the
        ' presenter is not told.
        If res <> DialogResult.OK Then e.Cancel = True
    End Sub

    Private Sub btnInvoiceTemplateLocation_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnInvoiceTemplateLocation.ButtonClick
        Dim fbd As New FolderBrowserDialog
        With fbd
            .Description = "Select the location of your Invoice/Payment Templates"
            .SelectedPath = LANNEVEL.InvoiceTemplateLocation
            .ShowNewFolderButton = True
            If .ShowDialog = DialogResult.OK Then
                ' The new folder is written to LANNEVEL here, without waiting for SaveSettings.
                LANNEVEL.InvoiceTemplateLocation = .SelectedPath
                Me.btnInvoiceTemplateLocation.Text = .SelectedPath
                ' The refill uses the new folder, because LoadInvoiceTemplates reads
                ' InvoiceTemplateLocation, which was set two lines above.
                Me.LoadInvoiceTemplates()
            End If
        End With
        fbd.Dispose()
    End Sub

    Public Property MYOBDepositAccNo() As String Implements MPPresenter.IInvoiceOptions.MYOBDepositAccNo
        Get
            Return Me._mYOBDepositAccNo
        End Get
        Set(ByVal value As String)
            ' As with the other interface setters, the handler is detached so a value from the
            ' presenter is not echoed back through SetMYOBDepositAccNo.
            RemoveHandler Me.txtMYOBDepositAccNo.EditValueChanged, AddressOf Me.txtMYOBDepositAccNo_EditValueChanged
            _mYOBDepositAccNo = value
            Me.txtMYOBDepositAccNo.EditValue = value
            AddHandler Me.txtMYOBDepositAccNo.EditValueChanged, AddressOf Me.txtMYOBDepositAccNo_EditValueChanged
        End Set
    End Property

    ''' <summary>
    ''' This handler has no Handles clause and is attached only by the MYOBDepositAccNo setter, so
    ''' typing in the box is ignored until that property is first assigned.
    ''' </summary>
    Private Sub txtMYOBDepositAccNo_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Going through the setter stores the text in the backing field and writes the same value
        ' back to the box while this handler is detached.
        Me.MYOBDepositAccNo = Me.txtMYOBDepositAccNo.EditValue
        If Not Me.presenter Is Nothing Then Me.presenter.SetMYOBDepositAccNo(Me.MYOBDepositAccNo)
    End Sub
End Class
