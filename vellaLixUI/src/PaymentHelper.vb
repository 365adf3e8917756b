' Builds and outputs a DevExpress payment receipt for one payment and the invoice that payment was
' made against. A caller constructs it with a payment GUID, may load a layout file with
' LoadPaymentTemplate, calls FillPayment, and then calls Print or ShowPreview. FillPayment loads
' the payment's general ledger row into _payDS and follows the ledger payment link to the invoice
' GUID. It then loads InvoiceDS for that invoice and runs a fixed sequence of Process and Get
' methods, each writing into named controls on _payTemplate. Those methods share the template and
' both datasets and mostly read row 0 of their tables, so they depend on FillPayment having filled
' them first.
Imports vellaLix.MPBF
Imports DevExpress.XtraReports.UI

Public Class PaymentHelper
    ''' <summary>
    ''' The report that every Process and Get method writes into. Controls looked up with
    ''' FindControl are checked for Nothing first, so a layout may leave most of them out.
    ''' </summary>
    Private _payTemplate As New PaymentTemplate
    Private _payDS As New PaymentPrint_PayOnlyDataSet
    ''' <summary>
    ''' The adapter is obtained from the factory once, when the instance is created, and it fills
    ''' _payDS for the current payment.
    ''' </summary>
    Private _payDA As IPaymentPrint_PayOnlyDataAdapter = DataAdapterFactory.GetPaymentPrint_PayOnlyDataAdapter
    Private _invoiceDS As InvoiceDS
    Private _paymentGUID As Guid
    Private _invoiceGUID As Guid
    Private _locationID As Integer
    ''' <summary>
    ''' LogoExists sets this to the configured logo path when the file exists, and ProcessLogo then
    ''' hands it to the picture box.
    ''' </summary>
    Private LogoFile As String = String.Empty

    ''' <summary>
    ''' With this constructor _paymentGUID stays Guid.Empty, so FillPayment returns -1 before
    ''' touching any data.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' XtraReport.LoadLayout reads the layout from the given file. Call this before FillPayment,
    ''' because filling finds controls by name in whichever layout is loaded at that point.
    ''' </summary>
    Public Sub LoadPaymentTemplate(ByVal PaymentTemplate As String)
        _payTemplate.LoadLayout(PaymentTemplate)
    End Sub

    ''' <summary>
    ''' Returns Guid.Empty when no ledger payment row carries a target GUID, and FillPayment treats
    ''' that as no invoice. It also stores the result in _invoiceGUID, which FillPayment uses to
    ''' build InvoiceDS.
    ''' </summary>
    Private Function GetInvoiceGUID() As Guid
        _invoiceGUID = Guid.Empty
        ' Only the first general ledger row of the payment is used, so _payDS must already hold at
        ' least one row.
        Dim thisGLGUID As Guid = _payDS.GeneralLedger(0).GLGUID
        Dim da As IGeneralLedgerPaymentDataAdapter
        Dim ds As GeneralLedgerPaymentDataSet
        ds = New GeneralLedgerPaymentDataSet
        da = DataAdapterFactory.GetGeneralLedgerPaymentDataAdapter
        da.FillByGLGUID(ds, thisGLGUID)
        ' The first row whose target GUID is not null wins, and any later rows are ignored.
        For Each thisRow As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow In ds.GeneralLedgerPayment
            If Not thisRow.IsGLPaymentForGLGUIDNull Then
                _invoiceGUID = thisRow.GLPaymentForGLGUID
                Return _invoiceGUID
            End If
        Next
        Return _invoiceGUID
    End Function

    ''' <summary>
    ''' Returns -1 on any failure. On success it reaches End Function without a Return, so Visual
    ''' Basic yields the Integer default of 0.
    ''' </summary>
    Public Function FillPayment() As Integer
        If _paymentGUID = Guid.Empty Then
            Return -1
        End If

        ' A nonzero result from the adapter's Fill is treated as failure, and 0 as success.
        If _payDA.Fill(_payDS, _paymentGUID) <> 0 Then
            Return -1
        End If

        ' This call also sets _invoiceGUID as a side effect, and the next step relies on that
        ' value.
        If Guid.Empty.Equals(Me.GetInvoiceGUID) Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No Invoice associated with this payment.  Please select an Invoice before continuing", "No Invoice associated", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End If

        _invoiceDS = New InvoiceDS(_invoiceGUID)
        If _invoiceDS.Fill() <> 0 Then
            Return -1
        ElseIf _invoiceDS.InvoiceItems.Rows.Count = 0 Then
            Return -1
        Else
            ProcessAddress()

            ' GetPractitionerInfo runs before ProcessProviderDetails because it can remove
            ' qualification rows from PractitionerDetailsTable. ProcessProviderDetails then
            ' appends to whatever row is last after those removals.
            If Me.GetPractitionerInfo = -1 Then Return -1
            ' GetInvoiceDetails can only return -1 when there are no items, and that case was
            ' already rejected above. Otherwise it falls through with the default 0, so this check
            ' passes.
            If Me.GetInvoiceDetails = -1 Then Return -1
            Me.ProcessProviderDetails()
            Me.ProcessABN()
            ' ProcessPracticeName puts the practice name into LOGO_TEXT before ProcessLogo runs.
            ' ProcessLogo then either hides that control or rewrites the same name into it.
            Me.ProcessPracticeName()
            ProcessPayment()
            Me.ProcessLocationDetails()
            Me.ProcessReferrer()
            ProcessLogo()
            ' When the name is present, this is the last write to the client name, so it replaces
            ' the value ProcessPayment set.
            If Not _payDS.GeneralLedger(0).IsClientFirstLastNameNull Then _payTemplate.ClientFullName.Text = _payDS.GeneralLedger(0).ClientFirstLastName
        End If
    End Function

    ''' <summary>
    ''' Fills the invoice number and date from the first invoice item row. It then binds the report
    ''' to the invoice dataset, so the detail band repeats once per InvoiceItems row.
    ''' </summary>
    Private Function GetInvoiceDetails() As Integer
        If _invoiceDS.InvoiceItems.Rows.Count = 0 Then
            Return -1
        End If


        'Show the correct labels and values.
        Dim thisInvoiceRow As DataRow
        thisInvoiceRow = _invoiceDS.InvoiceItems.Rows(0)

        If _payTemplate.FindControl("InvoiceIDValue", True) IsNot Nothing Then
            If Not IsDBNull(thisInvoiceRow("GLID")) Then
                _payTemplate.FindControl("InvoiceIDValue", True).Text = thisInvoiceRow("GLID").ToString
            Else
                _payTemplate.FindControl("InvoiceIDValue", True).Text = String.Empty
            End If
        End If

        If _payTemplate.FindControl("InvoiceDate", True) IsNot Nothing Then
            If Not IsDBNull(thisInvoiceRow("GLTransactionDateTime")) Then
                ' The stored date and time is shown as a short date in the current culture, and
                ' the time part is dropped.
                _payTemplate.FindControl("InvoiceDate", True).Text = CDate(thisInvoiceRow("GLTransactionDateTime")).ToShortDateString
            Else
                _payTemplate.FindControl("InvoiceDate", True).Text = String.Empty
            End If
        End If

        thisInvoiceRow = Nothing

        ' DataMember must name the InvoiceItems table, because the dataset holds several tables,
        ' such as Address, Users and Location.
        _payTemplate.DataSource = _invoiceDS
        _payTemplate.DataMember = _invoiceDS.InvoiceItems.TableName
    End Function

    ''' <summary>
    ''' The caller chooses the row index; ProcessAddress always passes 0. Each of the three client
    ''' address controls is cleared when its source value is null, so no text from the layout
    ''' designer is left showing.
    ''' </summary>
    Private Sub GetAddressInfo(ByVal rowindex As Integer)
        Dim addressrow As InvoicePrint3DataSet.AddressRow
        addressrow = _invoiceDS.Address.Item(rowindex)
        If _payTemplate.FindControl("ClientAddressLine1Value", True) IsNot Nothing Then
            If Not addressrow.IsAddressLine1Null Then
                _payTemplate.FindControl("ClientAddressLine1Value", True).Text = addressrow.AddressLine1
            Else
                _payTemplate.FindControl("ClientAddressLine1Value", True).Text = String.Empty
            End If
        End If
        If _payTemplate.FindControl("ClientAddressLine2Value", True) IsNot Nothing Then
            If Not addressrow.IsAddressLine2Null Then
                _payTemplate.FindControl("ClientAddressLine2Value", True).Text = addressrow.AddressLine2
            Else
                _payTemplate.FindControl("ClientAddressLine2Value", True).Text = String.Empty
            End If
        End If
        If _payTemplate.FindControl("ClientSuburbPostcode", True) IsNot Nothing Then
            ' Suburb and postcode are shown only when PostcodeGUID is set and are joined with one
            ' space, so suburb "S" and postcode "P" give "S P".
            If Not addressrow.IsPostcodeGUIDNull Then
                _payTemplate.FindControl("ClientSuburbPostcode", True).Text = addressrow.Suburb + " " + addressrow.Postcode
            Else
                _payTemplate.FindControl("ClientSuburbPostcode", True).Text = String.Empty
            End If
        End If

        addressrow = Nothing
    End Sub

    ''' <summary>
    ''' With zero address rows the three address controls are blanked. With one or more rows only
    ''' the first row is printed.
    ''' </summary>
    Private Sub ProcessAddress()
        Select Case _invoiceDS.Address.Rows.Count
            Case 0
                If _payTemplate.FindControl("ClientAddressLine1Value", True) IsNot Nothing Then
                    _payTemplate.FindControl("ClientAddressLine1Value", True).Text = String.Empty
                End If
                If _payTemplate.FindControl("ClientAddressLine2Value", True) IsNot Nothing Then
                    _payTemplate.FindControl("ClientAddressLine2Value", True).Text = String.Empty
                End If
                If _payTemplate.FindControl("ClientSuburbPostcode", True) IsNot Nothing Then
                    _payTemplate.FindControl("ClientSuburbPostcode", True).Text = String.Empty
                End If
            Case 1
                'just take the first address
                Me.GetAddressInfo(0)
            Case Else
                'multiple addresses.  Take the first for now.
                Me.GetAddressInfo(0)
        End Select

    End Sub

    ''' <summary>
    ''' The provider number control shows the location name in parentheses, so location "L" gives "
    ''' (L)" with a leading space. Every ProviderDetails row then becomes a new table row.
    ''' </summary>
    Private Sub ProcessProviderDetails()
        If _payTemplate.FindControl("PractitionerProviderNumberValue", True) IsNot Nothing Then
            If Not _invoiceDS.Location(0).IsLocationNull Then
                _payTemplate.FindControl("PractitionerProviderNumberValue", True).Text = " (" & _invoiceDS.Location(0).Location & ")"
            Else
                _payTemplate.FindControl("PractitionerProviderNumberValue", True).Text = String.Empty
            End If
        End If
        Dim thistext As String = String.Empty
        If _payTemplate.FindControl("PractitionerDetailsTable", True) IsNot Nothing Then
            If _invoiceDS.ProviderDetails.Rows.Count > 0 Then
                For Each provider As InvoicePrint4DataSet.ProviderDetailsRow In _invoiceDS.ProviderDetails
                    ' Each provider inserts a row below the current last row and then writes into
                    ' the new last row. Two providers therefore add two rows, each holding
                    ' "HealthFund - ProviderNumber" followed by a line break.
                    CType(_payTemplate.FindControl("PractitionerDetailsTable", True), XRTable).InsertRowBelow(CType(_payTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.LastRow)
                    thistext = provider.HealthFund & " - " & provider.ProviderNumber & vbNewLine
                    CType(_payTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.LastRow.Cells(0).Text = thistext
                Next
            Else
                ' When there are no providers, the table's current last row is removed so that no
                ' empty template row is printed.
                CType(_payTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.Remove(CType(_payTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.LastRow)
            End If
        End If

    End Sub

    ''' <summary>
    ''' LocationID is only stored. The location data printed on the receipt comes from InvoiceDS.
    ''' </summary>
    Public Sub New(ByVal PaymentGUID As Guid, ByVal LocationID As Integer)
        _paymentGUID = PaymentGUID
        _locationID = LocationID
    End Sub

    ''' <summary>
    ''' Paper size and orientation are applied here rather than during FillPayment, so the current
    ''' settings take effect at print time.
    ''' </summary>
    Public Sub Print()
        Me.SetPaperSize()
        _payTemplate.Print()
    End Sub

    ''' <summary>
    ''' When the user is flagged to use the business ABN, the ABN from the application settings is
    ''' shown and the method exits. When the flag is False, control falls past the If block to the
    ''' user's own ABN from Users row 0.
    ''' </summary>
    Private Sub ProcessABN()
        Dim UseBusinessANB As Boolean
        Dim GetBusinessANB As Boolean
        GetBusinessANB = True

        If _payTemplate.FindControl("ABNValue", True) IsNot Nothing Then
            UseBusinessANB = Me.UseBusinessABN()
            If UseBusinessANB = False Then
            ElseIf UseBusinessANB = GetBusinessANB Then
                'Get the ABN for the Business
                If Not String.IsNullOrEmpty(My.MyApplication.LANNEVEL.ABN) Then
                    _payTemplate.FindControl("ABNValue", True).Text = My.MyApplication.LANNEVEL.ABN
                Else
                    _payTemplate.FindControl("ABNValue", True).Text = String.Empty
                End If
                ' Exiting here stops the user's ABN below from overwriting the business ABN.
                Exit Sub
            Else
                Exit Sub
            End If

            If Not _invoiceDS.Users(0).IsUserABNNull Then
                _payTemplate.FindControl("ABNValue", True).Text = _invoiceDS.Users(0).UserABN
            Else
                _payTemplate.FindControl("ABNValue", True).Text = String.Empty
            End If
        End If

    End Sub


    ''' <summary>
    ''' Queries the Users record that matches the invoice's user through an XPO view that has only
    ''' UserID and UserUseBusinessABN as properties. It returns that flag from the first result,
    ''' converted implicitly from Object to Boolean.
    ''' </summary>
    Private Function UseBusinessABN() As Boolean
        Using session As New DevExpress.Xpo.Session(DevExpress.Xpo.XpoDefault.DataLayer)
            Dim view As New DevExpress.Xpo.XPView(session, GetType(Data.Users))

            ' The criteria string is built by appending the integer UserID, for example "UserID =
            ' 5".
            view.CriteriaString = "UserID = " + _invoiceDS.Users.Item(0).UserID.ToString

            view.Properties.AddRange( _
            New DevExpress.Xpo.ViewProperty() _
            {New DevExpress.Xpo.ViewProperty("UserID", DevExpress.Xpo.SortDirection.None, "[UserID]", False, True), _
                New DevExpress.Xpo.ViewProperty("UserUseBusinessABN", DevExpress.Xpo.SortDirection.None, "[UserUseBusinessABN]", False, True)})

            Return view(0)("UserUseBusinessABN")
        End Using

    End Function

    ''' <summary>
    ''' Every location field is written to two controls, a base name and the same name ending in
    ''' "a", so a layout can show the location in two places. Each null value blanks both controls.
    ''' </summary>
    Private Function ProcessLocationDetails() As Integer
        Dim row As InvoicePaymentPrintLocationDataSet.LocationsRow
        row = _invoiceDS.Location(0)

        If _payTemplate.FindControl("lblLocation", True) IsNot Nothing Then
            If Not row.IsLocationNull Then
                _payTemplate.FindControl("lblLocation", True).Text = row.Location
            Else
                _payTemplate.FindControl("lblLocation", True).Text = String.Empty
            End If
        End If
        If _payTemplate.FindControl("PracticeLocationAddress1", True) IsNot Nothing Then
            If Not row.IsLocationAddressLine1Null Then
                _payTemplate.FindControl("PracticeLocationAddress1", True).Text = row.LocationAddressLine1
            Else
                _payTemplate.FindControl("PracticeLocationAddress1", True).Text = String.Empty
            End If
        End If
        If _payTemplate.FindControl("PracticeLocationAddress1a", True) IsNot Nothing Then
            If Not row.IsLocationAddressLine1Null Then
                _payTemplate.FindControl("PracticeLocationAddress1a", True).Text = row.LocationAddressLine1
            Else
                _payTemplate.FindControl("PracticeLocationAddress1a", True).Text = String.Empty
            End If
        End If
        If _payTemplate.FindControl("PracticeLocationAddress2", True) IsNot Nothing Then
            If Not row.IsLocationAddressLine2Null Then
                _payTemplate.FindControl("PracticeLocationAddress2", True).Text = row.LocationAddressLine2
            Else
                _payTemplate.FindControl("PracticeLocationAddress2", True).Text = String.Empty
            End If
        End If
        If _payTemplate.FindControl("PracticeLocationAddress2a", True) IsNot Nothing Then
            If Not row.IsLocationAddressLine2Null Then
                _payTemplate.FindControl("PracticeLocationAddress2a", True).Text = row.LocationAddressLine2
            Else
                _payTemplate.FindControl("PracticeLocationAddress2a", True).Text = String.Empty
            End If
        End If
        If _payTemplate.FindControl("PracticeLocationSuburb", True) IsNot Nothing Then
            If Not row.IsPostcodeGUIDNull Then
                ' The suburb is converted to proper case before the postcode is appended, so
                ' "NORTH TOWN" and postcode "P" become "North Town P". Both parts are shown only
                ' when PostcodeGUID is set.
                _payTemplate.FindControl("PracticeLocationSuburb", True).Text = StrConv(row.Suburb, VbStrConv.ProperCase) + " " + row.Postcode
            Else
                _payTemplate.FindControl("PracticeLocationSuburb", True).Text = String.Empty
            End If
        End If
        If _payTemplate.FindControl("PracticeLocationSuburba", True) IsNot Nothing Then
            If Not row.IsPostcodeGUIDNull Then
                _payTemplate.FindControl("PracticeLocationSuburba", True).Text = StrConv(row.Suburb, VbStrConv.ProperCase) + " " + row.Postcode
            Else
                _payTemplate.FindControl("PracticeLocationSuburba", True).Text = String.Empty
            End If
        End If
        If _payTemplate.FindControl("PracticeLocationPhone", True) IsNot Nothing Then
            If Not row.IsLocationPhoneNull Then
                _payTemplate.FindControl("PracticeLocationPhone", True).Text = row.LocationPhone
            Else
                _payTemplate.FindControl("PracticeLocationPhone", True).Text = String.Empty
            End If
        End If
        If _payTemplate.FindControl("PracticeLocationPhonea", True) IsNot Nothing Then
            If Not row.IsLocationPhoneNull Then
                _payTemplate.FindControl("PracticeLocationPhonea", True).Text = row.LocationPhone
            Else
                _payTemplate.FindControl("PracticeLocationPhonea", True).Text = String.Empty
            End If
        End If
        If _payTemplate.FindControl("PracticeLocationFax", True) IsNot Nothing Then
            If Not row.IsLocationFaxNull Then
                _payTemplate.FindControl("PracticeLocationFax", True).Text = row.LocationFax
            Else
                _payTemplate.FindControl("PracticeLocationFax", True).Text = String.Empty
            End If
        End If
        If _payTemplate.FindControl("PracticeLocationEmail", True) IsNot Nothing Then
            ' The email column is tested for null by its column name rather than by a typed
            ' Is...Null method.
            If Not row.IsNull("LocationEmail") Then
                _payTemplate.FindControl("PracticeLocationEmail", True).Text = row.LocationEmail
            Else
                _payTemplate.FindControl("PracticeLocationEmail", True).Text = String.Empty
            End If
        End If

        row = Nothing
    End Function

    ''' <summary>
    ''' The picture is used only when a logo path is configured, the file exists and the layout has
    ''' a LOGO_HERE control. In every other case NoLogoFile shows the practice name as text instead.
    ''' </summary>
    Private Sub ProcessLogo()
        Dim logoHerePresent As Boolean
        Dim logoTextPresent As Boolean

        logoHerePresent = Not (_payTemplate.FindControl("LOGO_HERE", True) Is Nothing)
        logoTextPresent = Not (_payTemplate.FindControl("LOGO_TEXT", True) Is Nothing)

        ' LogoExists has to run before the ImageUrl assignment below, because it is what sets
        ' LogoFile.
        If Me.LogoExists Then
            If logoHerePresent Then
                CType(_payTemplate.FindControl("LOGO_HERE", True), XRPictureBox).ImageUrl = LogoFile
                _payTemplate.FindControl("LOGO_HERE", True).BringToFront()
                If logoTextPresent Then
                    _payTemplate.FindControl("LOGO_TEXT", True).Visible = False
                End If
            Else
                Me.NoLogoFile(logoHerePresent, logoTextPresent)
            End If
        Else
            Me.NoLogoFile(logoHerePresent, logoTextPresent)
        End If
    End Sub

    ''' <summary>
    ''' The flags say which logo controls exist in the layout, so FindControl is dereferenced only
    ''' when the matching flag is True.
    ''' </summary>
    Private Sub NoLogoFile(ByVal LOGOHERE As Boolean, ByVal LOGOTEXT As Boolean)
        If LOGOTEXT Then
            _payTemplate.FindControl("LOGO_TEXT", True).Text = My.MyApplication.LANNEVEL.PracticeName
        End If
        If LOGOTEXT Then
            _payTemplate.FindControl("LOGO_TEXT", True).BringToFront()
        End If
        If LOGOHERE Then
            _payTemplate.FindControl("LOGO_HERE", True).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the payment section from the first general ledger row of the payment. The payment ID,
    ''' date, recording user and client name are direct template members, while payment type and
    ''' amount are optional named controls.
    ''' </summary>
    Private Function ProcessPayment() As Integer
        With _payDS.GeneralLedger(0)

            'Payment Center 
            If Not .IsGLIDNull Then _payTemplate.PaymentIDValue.Text = .GLID.ToString Else _payTemplate.PaymentIDValue.Text = String.Empty
            If Not .IsGLTransactionDateTimeNull Then _payTemplate.PaymentDate.Text = .GLTransactionDateTime.ToShortDateString Else _payTemplate.PaymentDate.Text = String.Empty
            ' GLEntryCreatedBy is a user ID that is resolved to a full name. An unknown ID gives
            ' an empty string.
            If Not .IsGLEntryCreatedByNull Then _payTemplate.UserFullName.Text = GetPaymentUserName(.GLEntryCreatedBy) Else _payTemplate.UserFullName.Text = String.Empty
            If Not .IsClientFirstLastNameNull Then _payTemplate.ClientFullName.Text = .ClientFirstLastName Else _payTemplate.ClientFullName.Text = String.Empty
            If _payTemplate.FindControl("PaymentType", True) IsNot Nothing Then
                If Not .IsGLPaymentTypeGUIDNull Then
                    _payTemplate.FindControl("PaymentType", True).Text = GetPaymentType(.GLPaymentTypeGUID)
                Else
                    _payTemplate.FindControl("PaymentType", True).Text = String.Empty
                End If
            End If
            If _payTemplate.FindControl("PaidAmount", True) IsNot Nothing Then
                If Not .IsGLAmountNull Then
                    ' The "c" format uses the current culture's currency settings, while a null
                    ' amount prints the fixed text "$0.00".
                    _payTemplate.FindControl("PaidAmount", True).Text = .GLAmount.ToString("c")
                Else
                    _payTemplate.FindControl("PaidAmount", True).Text = "$0.00"
                End If
            End If

        End With
    End Function

    ''' <summary>
    ''' Loads the users matching the ID and returns the first one's full name, or an empty string
    ''' when none is found.
    ''' </summary>
    Private Function GetPaymentUserName(ByVal gLEntryCreatedBy As Integer) As String
        Dim ds As UsersDataSet
        Dim da As IUsersDataAdapter
        ds = New UsersDataSet
        da = DataAdapterFactory.GetUsersDataAdapter

        da.FillByUserID(ds, gLEntryCreatedBy)
        If ds.Users.Count > 0 Then
            Return ds.Users(0).UserFullName
        End If

        Return String.Empty
    End Function

    ''' <summary>
    ''' Returns the name from the first row that matches the GUID. The caller only passes a GUID
    ''' that is not null.
    ''' </summary>
    Private Function GetPaymentType(ByVal PaymentTypeGUID As Guid) As String
        Dim ds As PaymentTypesDataSet
        Dim da As IPaymentTypesDataAdapter
        ds = New PaymentTypesDataSet
        da = DataAdapterFactory.GetPaymentTypesDataAdapter

        da.FillByPaymentTypeGUID(ds, PaymentTypeGUID)

        Return ds.PaymentTypes(0).PaymentType
    End Function

    ''' <summary>
    ''' LOGO_TEXT is set unconditionally because it is a declared member of the template.
    ''' PracticeNameValue is optional and is looked up by name.
    ''' </summary>
    Private Sub ProcessPracticeName()
        If Not String.IsNullOrEmpty(My.MyApplication.LANNEVEL.PracticeName) Then
            _payTemplate.LOGO_TEXT.Text = My.MyApplication.LANNEVEL.PracticeName
        Else
            _payTemplate.LOGO_TEXT.Text = String.Empty
        End If

        If _payTemplate.FindControl("PracticeNameValue", True) IsNot Nothing Then
            If String.IsNullOrEmpty(My.MyApplication.LANNEVEL.PracticeName) Then
                _payTemplate.FindControl("PracticeNameValue", True).Text = String.Empty
            Else
                _payTemplate.FindControl("PracticeNameValue", True).Text = My.MyApplication.LANNEVEL.PracticeName
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the first referral row is printed. Each field that is missing, and every field when
    ''' there is no referral at all, shows "N/A" rather than being left blank.
    ''' </summary>
    Private Sub ProcessReferrer()
        If _invoiceDS.Referral.Rows.Count = 0 Then
            _payTemplate.ReferrerFullName.Text = "N/A"
            _payTemplate.ReferrerProviderNo.Text = "N/A"
            _payTemplate.ReferralDate.Text = "N/A"
        Else

            With _invoiceDS.Referral(0)
                If Not .IsReferrerFullNameNull Then _payTemplate.ReferrerFullName.Text = .ReferrerFullName Else _payTemplate.ReferrerFullName.Text = "N/A"
                If Not .IsReferrerProviderIDNull Then _payTemplate.ReferrerProviderNo.Text = .ReferrerProviderID Else _payTemplate.ReferrerProviderNo.Text = "N/A"
                If Not .IsReferralDateNull Then _payTemplate.ReferralDate.Text = .ReferralDate.ToShortDateString Else _payTemplate.ReferralDate.Text = "N/A"
            End With

        End If

    End Sub

    ''' <summary>
    ''' Only the values "A5" and "A4" change PaperKind, and any other setting keeps the paper kind
    ''' saved in the layout. Orientation is always taken from the settings.
    ''' </summary>
    Private Sub SetPaperSize()
        Select Case My.MyApplication.LANNEVEL.PaymentReceiptPaperSize
            Case "A5"
                _payTemplate.PaperKind = System.Drawing.Printing.PaperKind.A5
            Case "A4"
                _payTemplate.PaperKind = System.Drawing.Printing.PaperKind.A4
        End Select
        'set the paper orientation
        _payTemplate.Landscape = My.MyApplication.LANNEVEL.PaymentReceiptPaperOrientationLandscape
    End Sub

    ''' <summary>
    ''' Applies the same paper settings as Print, so the preview matches the printed output.
    ''' </summary>
    Public Sub ShowPreview()
        SetPaperSize()
        _payTemplate.ShowRibbonPreview()
    End Sub

    ''' <summary>
    ''' Returns False for an empty path or a missing file, and in those cases LogoFile keeps its
    ''' earlier value. On True it also stores the path in LogoFile.
    ''' </summary>
    Private Function LogoExists() As Boolean
        If My.MyApplication.LANNEVEL.PracticeLogoFile <> String.Empty Then
            If My.Computer.FileSystem.FileExists(My.MyApplication.LANNEVEL.PracticeLogoFile) Then
                LogoFile = My.MyApplication.LANNEVEL.PracticeLogoFile
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns -1 only when the first invoice item has no practitioner and the application is not
    ''' the "Solo" version. Otherwise it fills practitioner names and qualifications from Users row
    ''' 0 and returns 0.
    ''' </summary>
    Private Function GetPractitionerInfo() As Integer
        Dim thisUserRow As InvoicePrint2DataSet.UsersRow

        If IsDBNull(_invoiceDS.InvoiceItems.Rows(0)("GLPractitionerID")) Then
            If My.MyApplication.VersionType = "Solo" Then
                ' In the "Solo" version a missing practitioner is set to 1 in the in-memory row
                ' only, and no save is made here.
                _invoiceDS.InvoiceItems.Rows(0)("GLPractitionerID") = 1
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Client Practitioner has not been selected in the Client Details section." & Environment.NewLine & "Please set the Practitioner value before creating an Invoice", "Client does not have a Practitioner defined", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return -1
            End If
        End If

        thisUserRow = _invoiceDS.Users(0)

        If _payTemplate.FindControl("PractionerName1Value", True) IsNot Nothing Then
            _payTemplate.FindControl("PractionerName1Value", True).Text = thisUserRow.UserFirstname + " " + thisUserRow.UserLastName
        End If
        If _payTemplate.FindControl("PractitionerFullNameValue", True) IsNot Nothing Then
            _payTemplate.FindControl("PractitionerFullNameValue", True).Text = thisUserRow.UserFirstname + " " + thisUserRow.UserLastName
        End If
        ' The qualification 2 row is removed at index 2 before the qualification 1 row at index 1.
        ' With rows [0,1,2], removing 2 and then 1 leaves [0]. In the reverse order the
        ' qualification 2 row would shift to index 1 and the wrong row would go.
        If _payTemplate.FindControl("PractionerQuals2Value", True) IsNot Nothing Then
            If Not thisUserRow.IsPractitionerQualifications2Null Then
                _payTemplate.FindControl("PractionerQuals2Value", True).Text = thisUserRow.PractitionerQualifications2
            Else
                CType(_payTemplate.FindControl("PractitionerDetailsTable", True), XRTable).SuspendLayout()
                CType(_payTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.RemoveAt(2)
                CType(_payTemplate.FindControl("PractitionerDetailsTable", True), XRTable).ResumeLayout()
            End If
        End If
        If _payTemplate.FindControl("PractionerQuals1Value", True) IsNot Nothing Then
            If Not thisUserRow.IsPractitionerQualifications1Null Then
                _payTemplate.FindControl("PractionerQuals1Value", True).Text = thisUserRow.PractitionerQualifications1
            Else
                CType(_payTemplate.FindControl("PractitionerDetailsTable", True), XRTable).SuspendLayout()
                CType(_payTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.RemoveAt(1)
                CType(_payTemplate.FindControl("PractitionerDetailsTable", True), XRTable).ResumeLayout()
            End If
        End If

        thisUserRow = Nothing

        Return 0
    End Function

End Class
