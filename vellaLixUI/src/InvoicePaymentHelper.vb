' Fills a DevExpress XtraReports invoice layout with the data of one general-ledger invoice, then
' previews it, prints it or exports it to PDF. The caller builds the helper from the ledger row
' and its view, calls LoadInvoiceTemplate, then FillInvoice, then one of the output methods.
' FillInvoice loads an InvoiceDS and pushes its values into report controls found by name,
' skipping any control the layout lacks. Flag words in the template's Tag string switch on extra
' steps: hiding a logo, asking for a payment date, or asking for a third-party address. When
' printing is confirmed, handlers chained from the printing system set a flag, and EndPrintProcess
' then asks the user whether the print worked and records the answer on the ledger row.
Imports vellaLix.MPBF.Utilities
Imports vellaLix.MPBF

Imports vellaLix.MPBF.InvoiceDetailsDataSet
Imports vellaLix.MPBF.InvoicePrint4DataSet
Imports vellaLix.MPBF.InvoicePrint3DataSet
Imports vellaLix.MPBF.InvoicePrint2DataSet

Imports MPBF.Utilities
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports vellaLix.Data


Public Class InvoicePaymentHelper


   Private _billTo As Integer
   ''' <summary>
   ''' The ledger row for this invoice; EndPrintProcess writes the user's print confirmation into
   ''' its InvoicePrinted column.
   ''' </summary>
   Private _invoice As GeneralLedgerRow
   ''' <summary>
   ''' View that owns the invoice grid; EndPrintProcess calls it to save the row and reload the
   ''' listing after a print is confirmed.
   ''' </summary>
   Private _invoiceView As InvoiceView
   ''' <summary>
   ''' Every lookup in this class uses FindControl with recursive search (True), so a control
   ''' matching the name anywhere in the layout is found, and a missing control is skipped.
   ''' </summary>
   Private WithEvents InvTemplate As InvoiceTemplate
   ''' <summary>
   ''' Created on first use by UseBusinessABN, UseBusinessBanking or ProcessBankingDetails and
   ''' reused afterwards; only row 0 is read, for the practitioner's ABN and banking settings.
   ''' </summary>
   Private vwUserBankDetails As XPView
   ''' <summary>
   ''' Filled by LogoExists only when the configured logo file exists on disk; PracticeLogo reads it
   ''' as the picture box image path.
   ''' </summary>
   Private LogoFile As String = String.Empty

#Region " Class Properties "

   Private _InvoiceGUID As Guid
   ''' <summary>
   ''' FillInvoice returns -1 without loading anything while this is Guid.Empty.
   ''' </summary>
   Public Property InvoiceGUID() As Guid
      Get
         Return _InvoiceGUID
      End Get
      Set(ByVal value As Guid)
         _InvoiceGUID = value
      End Set
   End Property

   Private _UserID As Integer
   ''' <summary>
   ''' The constructor copies this from the row's GLPractitionerID.
   ''' </summary>
   Public Property UserID() As Integer
      Get
         Return _UserID
      End Get
      Set(ByVal value As Integer)
         _UserID = value
      End Set
   End Property

#End Region

   ''' <summary>
   ''' Created anew by each FillInvoice; all the Process and Get helpers read it, so they assume
   ''' Fill succeeded and InvoiceItems has at least one row.
   ''' </summary>
   Private _invoiceDS As InvoiceDS

#Region " Constructor "
   ''' <summary>
   ''' Stores the row and view and creates an empty template; no layout or data is loaded until
   ''' LoadInvoiceTemplate and FillInvoice are called.
   ''' </summary>
   Public Sub New(ByVal Invoice As GeneralLedgerRow, ByVal InvoiceView As InvoiceView)
      _invoice = Invoice
      _invoiceView = InvoiceView

      Me.InvoiceGUID = Invoice.GLGUID
      Me.UserID = Invoice.GLPractitionerID
      Me.InvTemplate = New InvoiceTemplate
   End Sub
#End Region

   ''' <summary>
   ''' FillInvoice writes into controls found by name in the loaded layout, so the layout must be
   ''' loaded before filling.
   ''' </summary>
   Public Sub LoadInvoiceTemplate(ByVal InvoiceTemplate As String)
      Me.InvTemplate.LoadLayout(InvoiceTemplate)
   End Sub

   ''' <summary>
   ''' Exports the Invoice as a PDF to the given file
   ''' </summary>
   Public Function ExportInvoice(ByVal File As String) As Boolean
      ' The Tag holds flag words tested with Contains, so a tag such as "NoAPDLogo RequestAddress"
      ' turns on both steps; each of the three checks is independent.
      If CType(InvTemplate.Tag, String).Contains("NoAPDLogo") Then
         If InvTemplate.FindControl("APDlogo", True) IsNot Nothing Then
            InvTemplate.FindControl("APDlogo", True).Visible = False
         End If
      End If
      If CType(InvTemplate.Tag, String).Contains("RequestDate") Then
         RequestDate()
      End If
      If CType(InvTemplate.Tag, String).Contains("RequestAddress") Then
         ' A cancelled address dialog ends the export with False before any file is deleted or
         ' written.
         If RequestAddress() = False Then
            XtraMessageBox.Show("Print Preview cancelled - no Name/Address entered", "vellaLix", MessageBoxButtons.OK)
            Return False
         End If
      End If

      Try
         ' An existing file at the target path is removed first, so the PDF is written to a path
         ' with no earlier file.
         If My.Computer.FileSystem.FileExists(File) Then
            ' FileIO's own DeleteFile: Mono's My.Computer.FileSystem proxy of this overload deletes a directory instead.
            FileIO.FileSystem.DeleteFile(File, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
         End If

         Me.InvTemplate.ExportToPdf(File)

         ' True only after ExportToPdf completes; any error from the delete or the export is shown
         ' to the user and reported as False.
         Return True
      Catch ex As Exception
         XtraMessageBox.Show(ex.Message, "Error exporting Invoice PDF", MessageBoxButtons.OK, MessageBoxIcon.Error)
         Return False
      End Try

   End Function

#Region " Print Process "

   ''' <summary>
   ''' Runs the same Tag-driven steps as ExportInvoice. RequestDate replaces the "&lt;DATE&gt;"
   ''' token, so on a later call against the same template the prompt still appears but the text no
   ''' longer changes.
   ''' </summary>
   Public Sub ShowInvoicePreview()
      If CType(InvTemplate.Tag, String).Contains("NoAPDLogo") Then
         If InvTemplate.FindControl("APDlogo", True) IsNot Nothing Then
            InvTemplate.FindControl("APDlogo", True).Visible = False
         End If
      End If
      If CType(InvTemplate.Tag, String).Contains("RequestDate") Then
         RequestDate()
      End If
      If CType(InvTemplate.Tag, String).Contains("RequestAddress") Then
         If RequestAddress() = False Then
            XtraMessageBox.Show("Print Preview cancelled - no Name/Address entered", "vellaLix", MessageBoxButtons.OK)
            Return
         End If
      End If

      Try
         ' The StartPrint handler must be attached before the preview opens, so that printing from
         ' the preview ribbon raises it; the dialog is modal, so the flag below is read only after
         ' it closes.
         StartPrintProcess()
         InvTemplate.ShowRibbonPreviewDialog()
         ' The flag becomes True only through EndPrint, so closing the preview without printing
         ' skips the confirmation prompt.
         If Me.InvoiceSentToPrinter = True Then
            EndPrintProcess()
         End If
         ' Reset the value for the next pass...
         _InvoiceSentToPrinter = False
      Catch ex As Exception
         XtraMessageBox.Show(ex.Message, "Error Showing Print Preview", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
   End Sub
   ''' <summary>
   ''' Prints straight to the printer with the same confirmation flow as the preview, but without
   ''' the Tag-driven logo, date and address steps.
   ''' </summary>
   Public Sub PrintInvoice()
      Try
         StartPrintProcess()
         InvTemplate.Print()
         If Me.InvoiceSentToPrinter = True Then
            EndPrintProcess()
         End If
         ' Reset the value for the next pass...
         _InvoiceSentToPrinter = False
      Catch ex As Exception
         XtraMessageBox.Show(ex.Message, "Error Printing Invoice", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
   End Sub

   ''' <summary>
   ''' Whatever the user types replaces each "&lt;DATE&gt;" token in the PaymentRequiredDate text;
   ''' for example "Due by &lt;DATE&gt;" with the entry "end of month" becomes "Due by end of
   ''' month". A cancelled InputBox returns an empty string, so the token is simply removed.
   ''' </summary>
   Private Sub RequestDate()
      If InvTemplate.FindControl("PaymentRequiredDate", True) IsNot Nothing Then
         Dim VarDate As String = InputBox("Please enter the date payment is required...", "Date required", "")

         ' The control is looked up again here, so the replacement is written back to the same
         ' control it was read from.
         InvTemplate.FindControl("PaymentRequiredDate", True).Text = InvTemplate.FindControl("PaymentRequiredDate", True).Text.Replace("<DATE>", VarDate)
      End If
   End Sub
   ''' <summary>
   ''' Returns True without showing a dialog when the layout has no ThirdPartyLabel, so only layouts
   ''' with that control can cancel output.
   ''' </summary>
   Private Function RequestAddress() As Boolean
      If InvTemplate.FindControl("ThirdPartyLabel", True) IsNot Nothing Then
         Dim frm As New InvoiceAddressRequest
         Dim rslt As DialogResult

         rslt = frm.ShowDialog()

         If rslt = DialogResult.OK Then
            ' Multiline lets the line breaks in the entered name and address block show on the
            ' invoice.
            CType(InvTemplate.FindControl("ThirdPartyLabel", True), XRLabel).Multiline = True
            InvTemplate.FindControl("ThirdPartyLabel", True).Text = frm.FullAddressDetails
            Return True
         Else
            Return False
         End If
      End If
      Return True
   End Function

#End Region

#Region " Template Processing "
   ''' <summary>
   ''' Returns -1 after showing a message on any failure; on success it falls through to End
   ''' Function, so the Integer default 0 is returned. The generic column pass runs before the named
   ''' processors, so their values replace any generic value written to the same control.
   ''' </summary>
   Public Function FillInvoice() As Integer
      If Me.InvoiceGUID = Guid.Empty Then
         Return -1
      End If

      _invoiceDS = New InvoiceDS(Me.InvoiceGUID)

      ' A non-zero result from Fill means the invoice data could not be loaded.
      If _invoiceDS.Fill() <> 0 Then
         XtraMessageBox.Show("Error Getting Invoice Data")
         Return -1
      End If
      ' This check also guarantees that the Rows(0) reads in GetPractitionerInfo and the later
      ' steps have a row to read.
      If _invoiceDS.InvoiceItems.Rows.Count = 0 Then
         XtraMessageBox.Show("No Invoice Items")
         Return -1
      End If
      ' Runs before GetInvoiceDetails because it may write a default GLPractitionerID into the
      ' first item row.
      If GetPractitionerInfo() = -1 Then
         XtraMessageBox.Show("Error Getting Practitioner Data")
         Return -1
      End If
      If GetInvoiceDetails() = -1 Then
         XtraMessageBox.Show("Error Getting Invoice Details")
         Return -1
      End If

      ' Set values for common data items...
      Dim dt As DataTable
      ' Copies row 0 of each non-empty table, column by column, into the control named after the
      ' column and into controls whose Tag equals that name. For example, an InvoiceItems column
      ' GLID holding 1234 fills a control named GLID with "1234". When tables share a column name,
      ' the later table in the collection overwrites the earlier one.
      For Each dt In Me._invoiceDS.Tables
         If dt.Rows.Count > 0 Then
            Dim dc As DataColumn
            For Each dc In dt.Columns
               ProcessField(dc.ColumnName, dt.Rows(0).Item(dc))
            Next
         End If
      Next

      ' These run after the generic pass, so their handling of nulls and special cases wins for
      ' the controls they touch.
      ProcessAddress()
      ProcessABN()
      ProcessBankingDetails()
      ProcessPracticeName()

      If InvTemplate.FindControl("ClientFullName", True) IsNot Nothing Then
         ' Uses the first invoice item's ClientFirstLastName; a DBNull value leaves the field
         ' blank instead of showing stale layout text.
         If Not IsDBNull(_invoiceDS.InvoiceItems.Rows(0)("ClientFirstLastName")) Then
            InvTemplate.FindControl("ClientFullName", True).Text = _invoiceDS.InvoiceItems.Rows(0)("ClientFirstLastName")
         Else
            InvTemplate.FindControl("ClientFullName", True).Text = ""
         End If
      End If

      ' The Integer result is ignored here; GetLocationDetails always returns 0 and only shows a
      ' message when there is no location row.
      GetLocationDetails()
      ProcessReferral()
      ProcessProviderDetails()
      ProcessWatermark()
      PracticeLogo()

      If InvTemplate.FindControl("PaymentType", True) IsNot Nothing Then
         ' Converts the client payment type GUID to its display name; GetPaymentType returns ""
         ' when no matching type is found.
         InvTemplate.FindControl("PaymentType", True).Text = GetPaymentType(_invoiceDS.PaymentTypeGUIDClient)
      End If
      If InvTemplate.FindControl("PaymentAmount", True) IsNot Nothing Then
         ' The total is assigned to Text through VB's implicit string conversion, so it has no
         ' currency formatting.
         InvTemplate.FindControl("PaymentAmount", True).Text = _invoiceDS._totalAmountPaid
      End If

      ' retrieve customer dob
      If InvTemplate.FindControl("ClientDOB", True) IsNot Nothing Then
         InvTemplate.FindControl("ClientDOB", True).Text = GetClientDOB()
      End If
      ' Get next appointment date
      If InvTemplate.FindControl("NextAppointment", True) IsNot Nothing Then
         InvTemplate.FindControl("NextAppointment", True).Text = GetNextAppointmentDate()
      End If

      If InvTemplate.FindControl("HealthFundMemberID", True) IsNot Nothing Then
         InvTemplate.FindControl("HealthFundMemberID", True).Text = GetClientHealthFundMemberID()
      End If

   End Function

   ''' <summary>
   ''' Uses ReferencedClientGUID when it is set and the invoice's own ClientGUID otherwise;
   ''' GetClientDOB and GetClientHealthFundMemberID choose the client the same way.
   ''' </summary>
   Private Function GetNextAppointmentDate() As String
      If _invoiceDS.ReferencedClientGUID = Guid.Empty Then
         Return MPLicense.Config.GetNextAppointmentDateTime(Me._invoiceDS.ClientGUID)
      Else
         Return MPLicense.Config.GetNextAppointmentDateTime(_invoiceDS.ReferencedClientGUID)
      End If
   End Function

   Private Function GetClientDOB() As String
      If _invoiceDS.ReferencedClientGUID = Guid.Empty Then
         Return GetDOB(Me._invoiceDS.ClientGUID)
      Else
         Return GetDOB(_invoiceDS.ReferencedClientGUID)
      End If
   End Function

   Private Function GetClientHealthFundMemberID() As String
      If _invoiceDS.ReferencedClientGUID = Guid.Empty Then
         Return GetHealthFundMemberID(Me._invoiceDS.ClientGUID)
      Else
         Return GetHealthFundMemberID(_invoiceDS.ReferencedClientGUID)
      End If
   End Function

   ''' <summary>
   ''' Returns "" when the query has not run, the scalar value when it converts to String, and "N/A"
   ''' on any exception. Converting a NULL column value (DBNull) to String throws inside the Try, so
   ''' a client without a member ID also shows "N/A".
   ''' </summary>
   Private Function GetHealthFundMemberID(ByVal clientGUID As Guid) As String
      ' The GUID's string form is placed in quotes inside the WHERE clause.
      Dim sql As String = String.Format("SELECT HealthFundMemberID FROM Client WHERE ClientGUID = '{0}'", clientGUID)
      Dim command As IDbCommand = MPLicense.Config.getDBCommand

      GetHealthFundMemberID = ""

      With command
         .CommandText = sql
         Try
            .Connection.Open()
            GetHealthFundMemberID = .ExecuteScalar()
         Catch ex As Exception
            GetHealthFundMemberID = "N/A"
         Finally
            ' The Finally closes the connection whether or not the query succeeded.
            .Connection.Close()
         End Try
      End With
   End Function

   ''' <summary>
   ''' Same pattern as GetHealthFundMemberID: the DateOfBirth value becomes text through VB's
   ''' implicit conversion, and a NULL date or a failed query gives "N/A".
   ''' </summary>
   Private Function GetDOB(ByVal clientGUID As Guid) As String
      Dim sql As String = String.Format("SELECT DateOfBirth FROM Client WHERE ClientGUID = '{0}'", clientGUID)
      Dim command As IDbCommand = MPLicense.Config.getDBCommand

      GetDOB = ""

      With command
         .CommandText = sql
         Try
            .Connection.Open()
            GetDOB = .ExecuteScalar()
         Catch ex As Exception
            GetDOB = "N/A"
         Finally
            .Connection.Close()
         End Try
      End With
   End Function

   ''' <summary>
   ''' With a referral row, each null field shows "N/A"; with no referral at all, all five fields
   ''' are blanked. "N/A" therefore means a referral exists but that detail is missing. Only the
   ''' first referral row is used.
   ''' </summary>
   Private Sub ProcessReferral()
      If _invoiceDS.Referral.Rows.Count > 0 Then

         Dim refRow As InvoicePrint1DataSet.ReferralRow = _invoiceDS.Referral(0)

         If InvTemplate.FindControl("ReferrerFullName", True) IsNot Nothing Then
            If Not refRow.IsReferrerFullNameNull Then
               InvTemplate.FindControl("ReferrerFullName", True).Text = refRow.ReferrerFullName
            Else
               InvTemplate.FindControl("ReferrerFullName", True).Text = "N/A"
            End If
         End If

         If InvTemplate.FindControl("ReferrerProviderNo", True) IsNot Nothing Then
            If Not refRow.IsReferrerProviderIDNull Then
               InvTemplate.FindControl("ReferrerProviderNo", True).Text = refRow.ReferrerProviderID
            Else
               InvTemplate.FindControl("ReferrerProviderNo", True).Text = "N/A"
            End If
         End If

         If InvTemplate.FindControl("ReferralDate", True) IsNot Nothing Then
            If Not refRow.IsReferralDateNull Then
               InvTemplate.FindControl("ReferralDate", True).Text = refRow.ReferralDate.ToShortDateString()
            Else
               InvTemplate.FindControl("ReferralDate", True).Text = "N/A"
            End If
         End If

         If InvTemplate.FindControl("ReferralDurationMonths", True) IsNot Nothing Then
            If Not refRow.IsReferralDurationMonthsNull Then
               InvTemplate.FindControl("ReferralDurationMonths", True).Text = refRow.ReferralDurationMonths
            Else
               InvTemplate.FindControl("ReferralDurationMonths", True).Text = "N/A"
            End If
         End If

         If InvTemplate.FindControl("ReferrerSuburbStatePostcode", True) IsNot Nothing Then
            ' This column is read by name instead of through a typed row property, so it is tested
            ' with IsDBNull directly.
            If Not IsDBNull(_invoiceDS.Referral(0).Item("ReferrerSuburbStatePostcode")) Then
               InvTemplate.FindControl("ReferrerSuburbStatePostcode", True).Text = CStr(_invoiceDS.Referral(0).Item("ReferrerSuburbStatePostcode"))
            Else
               InvTemplate.FindControl("ReferrerSuburbStatePostcode", True).Text = "N/A"
            End If
         End If

         refRow = Nothing
      Else
         If InvTemplate.FindControl("ReferrerFullName", True) IsNot Nothing Then
            InvTemplate.FindControl("ReferrerFullName", True).Text = ""
         End If

         If InvTemplate.FindControl("ReferrerProviderNo", True) IsNot Nothing Then
            InvTemplate.FindControl("ReferrerProviderNo", True).Text = ""
         End If

         If InvTemplate.FindControl("ReferralDate", True) IsNot Nothing Then
            InvTemplate.FindControl("ReferralDate", True).Text = ""
         End If

         If InvTemplate.FindControl("ReferralDurationMonths", True) IsNot Nothing Then
            InvTemplate.FindControl("ReferralDurationMonths", True).Text = ""
         End If

         If InvTemplate.FindControl("ReferrerSuburbStatePostcode", True) IsNot Nothing Then
            InvTemplate.FindControl("ReferrerSuburbStatePostcode", True).Text = ""
         End If
      End If
   End Sub

   ''' <summary>
   ''' A value reaches the report by two routes: the control whose name equals the field name, and
   ''' every enumerated control whose Tag equals it. This lets one column feed several controls.
   ''' DBNull becomes an empty string on both routes.
   ''' </summary>
   Private Sub ProcessField(ByVal FieldName As String, ByVal FieldValue As Object)

      If InvTemplate.FindControl(FieldName, True) IsNot Nothing Then
         If Not IsDBNull(FieldValue) Then
            ' Text is assigned from an Object, so numbers and dates take VB's default string form.
            CType(InvTemplate.FindControl(FieldName, True), XRControl).Text = FieldValue
         Else
            InvTemplate.FindControl(FieldName, True).Text = ""
         End If
      End If

      ' Check for Tagged fields...
      Dim xrc As XRControl
      For Each xrc In InvTemplate
         ' Controls without a Tag cast to Nothing and do not match a non-empty column name.
         If CType(xrc.Tag, String) = FieldName Then
            If Not IsDBNull(FieldValue) Then
               xrc.Text = FieldValue
            Else
               xrc.Text = ""
            End If
         End If
      Next

   End Sub

   ''' <summary>
   ''' The watermark text comes from application settings when enabled and is set to empty
   ''' otherwise, so the result does not depend on what the layout itself holds.
   ''' </summary>
   Private Sub ProcessWatermark()
      If My.Application.LANNEVEL.DisplayInvoiceWatermark = True Then
         Me.InvTemplate.Watermark.Text = My.Application.LANNEVEL.WatermarkText
      Else
         Me.InvTemplate.Watermark.Text = String.Empty
      End If
   End Sub

   ''' <summary>
   ''' When UseBusinessABN is true (including when the user's flag is null), the practice ABN from
   ''' application settings is shown. Otherwise the first practitioner's own UserABN is shown, or
   ''' blank if it is null.
   ''' </summary>
   Private Sub ProcessABN()
      If InvTemplate.FindControl("ABNValue", True) IsNot Nothing Then
         Dim iInvoiceType As Boolean = UseBusinessABN()

         If iInvoiceType = True Then
            If Not String.IsNullOrEmpty(My.Application.LANNEVEL.ABN) Then
               InvTemplate.FindControl("ABNValue", True).Text = My.Application.LANNEVEL.ABN
            Else
               InvTemplate.FindControl("ABNValue", True).Text = String.Empty
            End If
            Exit Sub
         End If

         ' Personal ABN
         If Not _invoiceDS.Users(0).IsUserABNNull Then
            InvTemplate.FindControl("ABNValue", True).Text = _invoiceDS.Users(0).UserABN
         Else
            InvTemplate.FindControl("ABNValue", True).Text = String.Empty
         End If
      End If
   End Sub

   ''' <summary>
   ''' Builds an XPView over Users on a new Session of the default data layer, filtered to the
   ''' UserID of the first practitioner row and limited to the eight listed properties. Callers read
   ''' row 0 of the view, so they assume that user exists. UserBankName is not among the properties.
   ''' </summary>
   Private Function GetUserBankDetails() As XPView

      Dim Session As New Session(XpoDefault.DataLayer)
      Dim viewBankDetails As New XPView(Session, GetType(Users))

      viewBankDetails.CriteriaString = "UserID = " + _invoiceDS.Users(0).UserID.ToString

      viewBankDetails.Properties.AddRange(New ViewProperty() _
            {New ViewProperty("UserID", DevExpress.Xpo.SortDirection.None, "[UserID]", False, True), _
             New ViewProperty("UserBankBSB", DevExpress.Xpo.SortDirection.None, "[UserBankBSB]", False, True), _
             New ViewProperty("UserBankBranch", DevExpress.Xpo.SortDirection.None, "[UserBankBranch]", False, True), _
             New ViewProperty("UserBankAccountNumber", DevExpress.Xpo.SortDirection.None, "[UserBankAccountNumber]", False, True), _
             New ViewProperty("UserBankAccountName", DevExpress.Xpo.SortDirection.None, "[UserBankAccountName]", False, True), _
             New ViewProperty("UserUseBusinessABN", DevExpress.Xpo.SortDirection.None, "[UserUseBusinessABN]", False, True), _
             New ViewProperty("UserABN", DevExpress.Xpo.SortDirection.None, "[UserABN]", False, True), _
             New ViewProperty("UserUseBusinessBankingDetails", DevExpress.Xpo.SortDirection.None, "[UserUseBusinessBankingDetails]", False, True)})

      Return viewBankDetails
   End Function

   ''' <summary>
   ''' A null UserUseBusinessABN counts as True, so the practice ABN is the default.
   ''' </summary>
   Private Function UseBusinessABN() As Boolean
      If vwUserBankDetails Is Nothing Then Me.vwUserBankDetails = GetUserBankDetails()

      If IsDBNull(Me.vwUserBankDetails(0)("UserUseBusinessABN")) Then Return True
      Return CBool(Me.vwUserBankDetails(0)("UserUseBusinessABN"))
   End Function

   ''' <summary>
   ''' Maps five template fields to user columns; for example, the Bank_BSB control is filled from
   ''' the practice option Bank_BSB or from the user's UserBankBSB.
   ''' </summary>
   Private Sub ProcessBankingDetails()
      Dim iInvoiceType As Boolean = UseBusinessBanking()

      If iInvoiceType = False AndAlso vwUserBankDetails Is Nothing Then Me.vwUserBankDetails = GetUserBankDetails()

      ProcessBankingDetailsExtracted(iInvoiceType, "Bank_Account_Number", "UserBankAccountNumber")
      ProcessBankingDetailsExtracted(iInvoiceType, "Bank_BSB", "UserBankBSB")
      ProcessBankingDetailsExtracted(iInvoiceType, "Bank_Suburb", "UserBankBranch")
      ProcessBankingDetailsExtracted(iInvoiceType, "Bank_Account_Name", "UserBankAccountName")
      ProcessBankingDetailsExtracted(iInvoiceType, "Bank_Name", "UserBankName")
   End Sub

   ''' <summary>
   ''' With business details, the option value is looked up by the template field name itself. With
   ''' personal details, the user column is copied. Bank_Name is always blank here, because the view
   ''' has no UserBankName column. A null column also gives blank.
   ''' </summary>
   Private Sub ProcessBankingDetailsExtracted(ByVal UseBusinessDetails As Boolean, ByVal field As String, ByVal UserField As String)
      If InvTemplate.FindControl(field, True) IsNot Nothing Then

         If UseBusinessDetails = True Then
            Dim iBankDetails As String = MPLicense.Config.getDBOptionValue(field)
            InvTemplate.FindControl(field, True).Text = iBankDetails
            Exit Sub
         End If

         If UserField <> "UserBankName" AndAlso Not IsDBNull(Me.vwUserBankDetails(0)(UserField)) Then
            InvTemplate.FindControl(field, True).Text = Me.vwUserBankDetails(0)(UserField).ToString()
         Else
            InvTemplate.FindControl(field, True).Text = String.Empty
         End If
      End If
   End Sub

   ''' <summary>
   ''' A null UserUseBusinessBankingDetails counts as True, so practice banking details are the
   ''' default.
   ''' </summary>
   Private Function UseBusinessBanking() As Boolean
      If vwUserBankDetails Is Nothing Then Me.vwUserBankDetails = GetUserBankDetails()

      If IsDBNull(Me.vwUserBankDetails(0)("UserUseBusinessBankingDetails")) Then Return True
      Return CBool(Me.vwUserBankDetails(0)("UserUseBusinessBankingDetails"))
   End Function

   ''' <summary>
   ''' Behaviour depends on the table's whole Tag, compared by equality rather than Contains. With
   ''' "BypassTable", only the first provider number goes into cell 0 of row 0. Otherwise one row
   ''' per provider is appended, named ProviderRowAdded1, ProviderRowAdded2 and so on, with font and
   ''' cell style copied from the first row and text such as "Fund - 12345". With no providers, the
   ''' table's last row is removed.
   ''' </summary>
   Private Sub ProcessProviderDetails()
      Dim tRows As String = String.Empty
      Dim i As Integer
      Dim r As ProviderDetailsRow

      If InvTemplate.FindControl("PractitionerDetailsTable", True) IsNot Nothing Then
         If _invoiceDS.ProviderDetails.Rows.Count > 0 Then

            If InvTemplate.FindControl("PractitionerDetailsTable", True).Tag.ToString = "BypassTable" Then
               CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows(0).Cells(0).Text = _invoiceDS.ProviderDetails(0).ProviderNumber
            Else
               i = 1
               For Each r In _invoiceDS.ProviderDetails
                  ' Each new row goes below the current last row, so rows keep provider order, and
                  ' LastRow in the next lines refers to the row just inserted.
                  CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).InsertRowBelow(CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.LastRow)
                  tRows = r.HealthFund & " - " & r.ProviderNumber & vbCrLf
                  CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.LastRow.Name = "ProviderRowAdded" & i
                  CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.LastRow.Font = CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.FirstRow.Font
                  CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.LastRow.Cells(0).Name = "ProviderCellAdded" & i
                  CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.LastRow.Cells(0).Styles.Style = CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.FirstRow.Cells(0).Styles.Style
                  CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.LastRow.Cells(0).Text = tRows
                  i += 1
               Next
            End If

            If InvTemplate.FindControl("PractitionerDetailsTable", True).Tag.ToString = "NoProviderHeader" Then
               ' Removes the header row after the provider rows have been added, so the first-row
               ' font and style are still available to copy above.
               CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.RemoveAt(0)
            End If
         Else
            ' With no providers, nothing has been appended, so this removes the layout's own last
            ' row.
            CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.Remove(CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.LastRow)
         End If
      End If
   End Sub

   ''' <summary>
   ''' Shows the practice name from application settings, or blank when none is set.
   ''' </summary>
   Private Sub ProcessPracticeName()
      If InvTemplate.FindControl("PracticeNameValue", True) IsNot Nothing Then
         If Not String.IsNullOrEmpty(My.Application.LANNEVEL.PracticeName) Then
            InvTemplate.FindControl("PracticeNameValue", True).Text = My.Application.LANNEVEL.PracticeName
         Else
            InvTemplate.FindControl("PracticeNameValue", True).Text = String.Empty
         End If
      End If
   End Sub

   Private Sub ProcessAddress()

      ' Zero address rows blanks the three client address fields; any other count uses only the
      ' first address row.
      Select Case _invoiceDS.Address.Rows.Count
         Case 0
            ' Empty the address blocks...

            If InvTemplate.FindControl("ClientAddressLine1Value", True) IsNot Nothing Then
               InvTemplate.FindControl("ClientAddressLine1Value", True).Text = String.Empty
            End If
            If InvTemplate.FindControl("ClientAddressLine2Value", True) IsNot Nothing Then
               InvTemplate.FindControl("ClientAddressLine2Value", True).Text = String.Empty
            End If
            If InvTemplate.FindControl("ClientSuburbPostcode", True) IsNot Nothing Then
               InvTemplate.FindControl("ClientSuburbPostcode", True).Text = String.Empty
            End If

         Case 1
            GetClientAddressInfo(0)
         Case Else
            GetClientAddressInfo(0)
      End Select


   End Sub

   ''' <summary>
   ''' When the logo file exists and the layout has LOGO_HERE, the picture box points to the file,
   ''' is brought to the front, and LOGO_TEXT is hidden. In every other case NoLogoFile shows the
   ''' practice name as text instead.
   ''' </summary>
   Private Sub PracticeLogo()
      Dim LOGOHERE As Boolean = Not InvTemplate.FindControl("LOGO_HERE", True) Is Nothing
      Dim LOGOTEXT As Boolean = Not InvTemplate.FindControl("LOGO_TEXT", True) Is Nothing

      If LogoExists() = True Then
         If LOGOHERE = True Then
            CType(InvTemplate.FindControl("LOGO_HERE", True), XRPictureBox).ImageUrl = LogoFile
            InvTemplate.FindControl("LOGO_HERE", True).BringToFront()

            If LOGOTEXT = True Then
               InvTemplate.FindControl("LOGO_TEXT", True).Visible = False
            End If
         Else
            NoLogoFile(LOGOHERE, LOGOTEXT)
         End If
      Else
         NoLogoFile(LOGOHERE, LOGOTEXT)
      End If
   End Sub

   ''' <summary>
   ''' The flags come from PracticeLogo, so each control is touched only when the layout has it;
   ''' LOGO_TEXT receives the practice name, and the unused picture box is hidden.
   ''' </summary>
   Private Sub NoLogoFile(ByVal LOGOHERE As Boolean, ByVal LOGOTEXT As Boolean)
      If LOGOTEXT = True Then
         InvTemplate.FindControl("LOGO_TEXT", True).Text = My.Application.LANNEVEL.PracticeName
      End If
      If LOGOTEXT = True Then
         InvTemplate.FindControl("LOGO_TEXT", True).BringToFront()
      End If
      If LOGOHERE = True Then
         InvTemplate.FindControl("LOGO_HERE", True).Visible = False
      End If
   End Sub

   ''' <summary>
   ''' Besides the check, sets LogoFile when it returns True, which PracticeLogo relies on
   ''' immediately afterwards.
   ''' </summary>
   Private Function LogoExists() As Boolean
      If My.Application.LANNEVEL.PracticeLogoFile <> String.Empty AndAlso My.Computer.FileSystem.FileExists(My.Application.LANNEVEL.PracticeLogoFile) Then
         LogoFile = My.Application.LANNEVEL.PracticeLogoFile
         Return True
      Else
         Return False
      End If
   End Function

#End Region

#Region " Datasource retrieval and configuration "
   ''' <summary>
   ''' Rows.Count is used directly as the condition, so any non-zero count is true. Each location
   ''' value fills both a plain control and one with an "a" suffix, for example
   ''' PracticeLocationAddress1 and PracticeLocationAddress1a, so a layout can show it twice. Only
   ''' the first location row is used.
   ''' </summary>
   Private Function GetLocationDetails() As Integer

      If _invoiceDS.Location.Rows.Count Then
         Dim r As InvoicePaymentPrintLocationDataSet.LocationsRow = _invoiceDS.Location(0)

         If InvTemplate.FindControl("lblLocation", True) IsNot Nothing Then
            If Not r.IsLocationNull Then
               InvTemplate.FindControl("lblLocation", True).Text = r.Location
            Else
               InvTemplate.FindControl("lblLocation", True).Text = String.Empty
            End If
         End If

         If InvTemplate.FindControl("PracticeLocationAddress1", True) IsNot Nothing Then
            If Not r.IsLocationAddressLine1Null Then
               InvTemplate.FindControl("PracticeLocationAddress1", True).Text = r.LocationAddressLine1
            Else
               InvTemplate.FindControl("PracticeLocationAddress1", True).Text = String.Empty
            End If
         End If
         If InvTemplate.FindControl("PracticeLocationAddress1a", True) IsNot Nothing Then
            If Not r.IsLocationAddressLine1Null Then
               InvTemplate.FindControl("PracticeLocationAddress1a", True).Text = r.LocationAddressLine1
            Else
               InvTemplate.FindControl("PracticeLocationAddress1a", True).Text = String.Empty
            End If
         End If

         If InvTemplate.FindControl("PracticeLocationAddress2", True) IsNot Nothing Then
            If Not r.IsLocationAddressLine2Null Then
               InvTemplate.FindControl("PracticeLocationAddress2", True).Text = r.LocationAddressLine2
            Else
               InvTemplate.FindControl("PracticeLocationAddress2", True).Text = String.Empty
            End If
         End If
         If InvTemplate.FindControl("PracticeLocationAddress2a", True) IsNot Nothing Then
            If Not r.IsLocationAddressLine2Null Then
               InvTemplate.FindControl("PracticeLocationAddress2a", True).Text = r.LocationAddressLine2
            Else
               InvTemplate.FindControl("PracticeLocationAddress2a", True).Text = String.Empty
            End If
         End If

         If InvTemplate.FindControl("PracticeLocationSuburb", True) IsNot Nothing Then
            If Not r.IsPostcodeGUIDNull AndAlso Not r.IsSuburbNull Then
               ' The suburb is proper-cased and followed by the postcode, so "NORTH SIDE" with
               ' postcode 2000 gives "North Side 2000"; the line is filled only when both
               ' PostcodeGUID and Suburb are non-null.
               InvTemplate.FindControl("PracticeLocationSuburb", True).Text = StrConv(r.Suburb, VbStrConv.ProperCase) & " " & r.Postcode
            Else
               InvTemplate.FindControl("PracticeLocationSuburb", True).Text = String.Empty
            End If
         End If
         If InvTemplate.FindControl("PracticeLocationSuburba", True) IsNot Nothing Then
            If Not r.IsPostcodeGUIDNull AndAlso Not r.IsSuburbNull Then
               InvTemplate.FindControl("PracticeLocationSuburba", True).Text = StrConv(r.Suburb, VbStrConv.ProperCase) & " " & r.Postcode
            Else
               InvTemplate.FindControl("PracticeLocationSuburba", True).Text = String.Empty
            End If
         End If

         If InvTemplate.FindControl("PracticeLocationPhone", True) IsNot Nothing Then
            If Not r.IsLocationPhoneNull Then
               InvTemplate.FindControl("PracticeLocationPhone", True).Text = r.LocationPhone
            Else
               InvTemplate.FindControl("PracticeLocationPhone", True).Text = String.Empty
            End If
         End If
         If InvTemplate.FindControl("PracticeLocationPhonea", True) IsNot Nothing Then
            If Not r.IsLocationPhoneNull Then
               InvTemplate.FindControl("PracticeLocationPhonea", True).Text = r.LocationPhone
            Else
               InvTemplate.FindControl("PracticeLocationPhonea", True).Text = String.Empty
            End If
         End If

         If InvTemplate.FindControl("PracticeLocationFax", True) IsNot Nothing Then
            If Not r.IsLocationFaxNull Then
               InvTemplate.FindControl("PracticeLocationFax", True).Text = r.LocationFax
            Else
               InvTemplate.FindControl("PracticeLocationFax", True).Text = String.Empty
            End If
         End If
         If InvTemplate.FindControl("PracticeLocationEmail", True) IsNot Nothing Then
            ' LocationEmail is tested by column name through IsNull instead of a typed
            ' IsLocationEmailNull check.
            If Not r.IsNull("LocationEmail") Then
               InvTemplate.FindControl("PracticeLocationEmail", True).Text = r.LocationEmail
            Else
               InvTemplate.FindControl("PracticeLocationEmail", True).Text = String.Empty
            End If
         End If
         r = Nothing
      Else
         XtraMessageBox.Show("No Provider Information listed for this Practitioner at this location" & vbNewLine & vbNewLine &
         "Provider info can be entered in the Options > Providers screen", "Provider info missing", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If

      Return 0
   End Function

   ''' <summary>
   ''' Sets the invoice number and date from the first item row, then binds the report to
   ''' InvoiceItems so the detail band repeats once per item. The AppointmentDate sort is applied to
   ''' the table's DefaultView, and only when there is more than one item.
   ''' </summary>
   Private Function GetInvoiceDetails() As Integer

      ' This routine retrieves the Invoice Items 
      ' and allocates table dataMember to the Report....

      If _invoiceDS.InvoiceItems.Rows.Count = 0 Then Return -1

      ' sort by transaction date...
      If _invoiceDS.InvoiceItems.Rows.Count > 1 Then
         Dim dvTrans As DataView = _invoiceDS.InvoiceItems.DefaultView
         dvTrans.Sort = _invoiceDS.InvoiceItems.Columns("AppointmentDate").ColumnName
      End If

      ' Get first Invoice record configured with Payment details...
      Dim dr As DataRow = _invoiceDS.InvoiceItems.Rows(0)

      If InvTemplate.FindControl("InvoiceIDValue", True) IsNot Nothing Then
         InvTemplate.FindControl("InvoiceIDValue", True).Text = dr.Item("GLID").ToString
      End If

      If InvTemplate.FindControl("InvoiceDate", True) IsNot Nothing Then
         ' The transaction timestamp is cast to Date and shown without its time part.
         InvTemplate.FindControl("InvoiceDate", True).Text = CType(dr.Item("GLTransactionDateTime"), Date).ToShortDateString
      End If

      dr = Nothing

      ' Update the Report object with the Table dataMember.
      InvTemplate.DataSource = _invoiceDS
      InvTemplate.DataMember = _invoiceDS.InvoiceItems.TableName

      Return 0
   End Function

   ''' <summary>
   ''' A null practitioner on the first item stops output with -1, except in the "Solo" version,
   ''' where practitioner 1 is written into the row. An empty Users table also stops output. Then
   ''' the name fills two controls, and qualification rows with no value are removed from
   ''' PractitionerDetailsTable.
   ''' </summary>
   Private Function GetPractitionerInfo() As Integer

      If IsDBNull(_invoiceDS.InvoiceItems.Rows(0).Item("GLPractitionerID")) Then
         If Not My.Application.VersionType = "Solo" Then
            XtraMessageBox.Show(String.Format("Client Practitioner has not been selected in the Client Details section.{0}Please set the Practitioner value before creating an Invoice", Environment.NewLine), "Client does not have a Practitioner defined", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
         Else
            ' This writes into the loaded dataset row that the later generic column pass reads.
            _invoiceDS.InvoiceItems.Rows(0).Item("GLPractitionerID") = 1
         End If
      End If

      ' if a provider has not been selected for an invoice, stop output
      If _invoiceDS.Users.Count = 0 Then
         XtraMessageBox.Show("No Practitioner been selected for this invoice. " & Environment.NewLine &
                                "Please select a Practitioner.",
                                "No Practitioner selected",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
         Return -1
      End If

      Dim u As UsersRow = _invoiceDS.Users(0)

      If InvTemplate.FindControl("PractionerName1Value", True) IsNot Nothing Then
         InvTemplate.FindControl("PractionerName1Value", True).Text = u.UserFirstname & " " & u.UserLastName
      End If
      If InvTemplate.FindControl("PractitionerFullNameValue", True) IsNot Nothing Then
         InvTemplate.FindControl("PractitionerFullNameValue", True).Text = u.UserFirstname & " " & u.UserLastName
      End If

      ' Qualifications...
      If InvTemplate.FindControl("PractionerQuals2Value", True) IsNot Nothing Then
         If Not u.IsPractitionerQualifications2Null Then
            InvTemplate.FindControl("PractionerQuals2Value", True).Text = u.PractitionerQualifications2
         Else
            ' Delete the row containing the Qualifications if none are defined...
            If InvTemplate.FindControl("PractitionerDetailsTable", True) IsNot Nothing Then
               CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).SuspendLayout()
               ' Parent of the qualification control is its containing table row, so removing it
               ' removes the whole line rather than leaving it blank; SuspendLayout and
               ' ResumeLayout wrap the change.
               CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.Remove(InvTemplate.FindControl("PractionerQuals2Value", True).Parent)
               CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).ResumeLayout()
            End If
         End If
         ' This check sits inside the Quals2 block, so PractionerQuals1Value is handled only when
         ' the layout also has PractionerQuals2Value.
         If InvTemplate.FindControl("PractionerQuals1Value", True) IsNot Nothing Then
            If Not u.IsPractitionerQualifications1Null Then
               InvTemplate.FindControl("PractionerQuals1Value", True).Text = u.PractitionerQualifications1
            Else
               ' Delete the row containing the Qualifications if none are defined...
               If InvTemplate.FindControl("PractitionerDetailsTable", True) IsNot Nothing Then
                  CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).SuspendLayout()
                  CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).Rows.Remove(InvTemplate.FindControl("PractionerQuals1Value", True).Parent)
                  CType(InvTemplate.FindControl("PractitionerDetailsTable", True), XRTable).ResumeLayout()
               End If
            End If
         End If
      End If

      u = Nothing

      Return 0

   End Function

   Private Sub GetClientAddressInfo(ByVal rowindex As Integer)
      ' === Client === '
      Dim r As vellaLix.MPBF.InvoicePrint3DataSet.AddressRow = _invoiceDS.Address(rowindex)

      If InvTemplate.FindControl("ClientAddressLine1Value", True) IsNot Nothing Then
         If Not r.IsAddressLine1Null Then
            InvTemplate.FindControl("ClientAddressLine1Value", True).Text = r.AddressLine1
         Else
            InvTemplate.FindControl("ClientAddressLine1Value", True).Text = String.Empty
         End If
      End If

      If InvTemplate.FindControl("ClientAddressLine2Value", True) IsNot Nothing Then
         If Not r.IsAddressLine2Null Then
            InvTemplate.FindControl("ClientAddressLine2Value", True).Text = r.AddressLine2
         Else
            InvTemplate.FindControl("ClientAddressLine2Value", True).Text = String.Empty
         End If
      End If

      If InvTemplate.FindControl("ClientSuburbPostcode", True) IsNot Nothing Then
         ' The suburb line depends only on PostcodeGUID being non-null; Suburb and Postcode are
         ' then concatenated with a space.
         If Not r.IsPostcodeGUIDNull Then
            InvTemplate.FindControl("ClientSuburbPostcode", True).Text = r.Suburb & " " & r.Postcode
            If InvTemplate.FindControl("ClientAddressLine2Value", True) IsNot Nothing Then
               If InvTemplate.FindControl("ClientAddressLine2Value", True).Text = String.Empty Then
                  InvTemplate.FindControl("ClientAddressLine2Value", True).Text = InvTemplate.FindControl("ClientSuburbPostcode", True).Text
                  InvTemplate.FindControl("ClientSuburbPostcode", True).Text = String.Empty
               End If
            End If
         Else
            InvTemplate.FindControl("ClientSuburbPostcode", True).Text = String.Empty
         End If
      End If

      r = Nothing
   End Sub

   Public Property PaymentGUID() As Guid

   ''' <summary>
   ''' Gets the Payment Type NAME from the PaymentTypeGUID
   ''' </summary>
   ''' <param name="PaymentTypeGUID">Guid of the Payment Type</param>
   ''' <returns>Payment Type Name as a String</returns>
   Private Function GetPaymentType(ByVal PaymentTypeGUID As Guid) As String
      ' Retrieve the code for the selected payment type...
      Dim ds As New PaymentTypesDataSet
      ' The adapter fills the dataset with types matching the GUID; when none match, indexing row
      ' 0 throws, and the Catch turns that into an empty name.
      Dim daPT As IPaymentTypesDataAdapter = DataAdapterFactory.GetPaymentTypesDataAdapter

      daPT.FillByPaymentTypeGUID(ds, PaymentTypeGUID)

      Try
         Return ds.PaymentTypes(0).PaymentType
      Catch ex As Exception
         Return ""
      End Try
   End Function


#End Region

#Region " Print Process "

   ''' <summary>
   ''' Hooks StartPrint only when the data adapter reports that print confirmation is enabled;
   ''' otherwise the sent flag stays False and no confirmation prompt is shown.
   ''' </summary>
   Private Sub StartPrintProcess()
      Dim da As IGeneralLedgerDataAdapter1 = DataReaderFactory.GetInvoicesDataAdapter

      If da.GetConfirmInvoicePrintedOK = True Then
         AddHandler InvTemplate.PrintingSystem.StartPrint, AddressOf StartPrint
      End If
   End Sub

   ''' <summary>
   ''' Attaches EndPrint to the PrintDocument of this print job, so the flag is set only when that
   ''' job finishes, not when printing merely starts.
   ''' </summary>
   Private Sub StartPrint(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.PrintDocumentEventArgs)
      AddHandler CType(e.PrintDocument, System.Drawing.Printing.PrintDocument).EndPrint, AddressOf EndPrint
   End Sub

   ''' <summary>
   ''' Called when the print job ends; the preview and print methods read this flag after the output
   ''' call returns and then reset it.
   ''' </summary>
   Private Sub EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
      Me.InvoiceSentToPrinter = True
   End Sub

   ''' <summary>
   ''' The prompt is owned by the open InvoiceMasterForm. Yes marks the invoice as printed, and any
   ''' other answer marks it as not printed. The view then saves the row and reloads the listing so
   ''' the grid shows the new state.
   ''' </summary>
   Private Sub EndPrintProcess()
      Dim rslt As DialogResult = XtraMessageBox.Show(CType(My.Application.OpenForms.Item("InvoiceMasterForm"), InvoiceMasterForm), "Please confirm - Did the Invoice print successfully?", "Invoice Print Confirmation", MessageBoxButtons.YesNo)

      Select Case rslt
         Case DialogResult.Yes
            Me._invoice.InvoicePrinted = True
         Case Else
            Me._invoice.InvoicePrinted = False
      End Select

      ' Update the Invoice Record / Grid...
      Me._invoiceView.UpdateInvoice()

      ' Reload the Claims listing so the Grid is updated...
      Me._invoiceView.ReloadTransactions()
   End Sub

   ''' <summary>
   ''' Set only by EndPrint and reset to False after each preview or print pass, so one confirmation
   ''' never carries over into the next.
   ''' </summary>
   Private _InvoiceSentToPrinter As Boolean = False
   Public Property InvoiceSentToPrinter() As Boolean
      Get
         Return _InvoiceSentToPrinter
      End Get
      Set(ByVal value As Boolean)
         _InvoiceSentToPrinter = value
      End Set
   End Property

#End Region

End Class
