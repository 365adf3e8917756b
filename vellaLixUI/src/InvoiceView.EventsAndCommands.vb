#Region "NameSpaces"

Imports vellaLix.MPBF
Imports vellaLix.MPPresenter
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports System.Data.SqlServerCe
Imports DevExpress.XtraReports.UI
Imports System.IO
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports vellaLix.MPPresenter.ApplicationEnums
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting

#End Region

Partial Public Class InvoiceView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IInvoice

#Region "Properties"

    ''' <summary>
    ''' The binding is suspended while its source is swapped, and the practitioner lookup then shows
    ''' each user's full name and stores the UserID, so value must not be Nothing.
    ''' </summary>
    Public WriteOnly Property UsersList As dpUserListDataSet Implements IInvoice.UsersList
        Set(ByVal value As dpUserListDataSet)
            UsersBindingSource.SuspendBinding()
            UsersBindingSource.DataSource = value
            UsersBindingSource.ResumeBinding()

            With ClientPractitionerIDLookUpEdit.Properties
                .DisplayMember = value.Users.UserFullNameColumn.ColumnName
                .ValueMember = value.Users.UserIDColumn.ColumnName
                .DataSource = value.Users
            End With
        End Set
    End Property

    ''' <summary>
    ''' The binding manager that the form's BindingContext keeps for InvoicesBindingSource, which
    ''' tracks its current record.
    ''' </summary>
    Private ReadOnly Property cm() As BindingManagerBase
        Get
            Return BindingContext(InvoicesBindingSource)
        End Get
    End Property

    ''' <summary>
    ''' True shows the invoice read-only and False opens it for editing; most controls take Not
    ''' value, while the parent's New Invoice and New Payment buttons take value, so no new record
    ''' can be started while this one is being edited.
    ''' </summary>
    Public WriteOnly Property SetReadOnly() As Boolean
        Set(ByVal value As Boolean)
            _parentView.EditingRecord = Not (value)
            InvoiceDateDateEdit.Enabled = Not (value)
            grdInvoiceItems.Enabled = Not (value)
            gvInvoiceItems.OptionsBehavior.Editable = Not (value)
            InvoiceNotesMemoEdit.Enabled = Not (value)

            btnSave.Enabled = Not (value)
            btnDelete.Enabled = Not (value)

            btnCancel.Enabled = Not (value)

            btnAddNewItem.Enabled = Not (value)

            ' With invoice numbering per location the location stays locked in both modes, because
            ' changing it could alter how the invoice is numbered.
            If Not presenter.InvoiceNumberingPerLocation Then
                InvoiceLocationIDLookUpEdit.Enabled = Not (value)
            Else
                InvoiceLocationIDLookUpEdit.Enabled = False
            End If

            rgrpStatus.Enabled = Not (value)

            ClientPractitionerIDLookUpEdit.Enabled = Not (value)
            chkClientPaymentAutoGenerate.Enabled = Not (value)

            ' The grid's new-item row is hidden in both modes, so items can only be added through
            ' btnAddNewItem and AddInvoiceItem.
            gvInvoiceItems.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None

            _parentView.btnNewInvoice.Enabled = value
            _parentView.btnNewPayment.Enabled = value

            ' The price, GST and nett columns are editable according to the parent's setting, not
            ' the mode, although the whole grid is still disabled in read-only mode.
            colInvoiceItemSellPrice.OptionsColumn.AllowEdit = _parentView.AllowInvoiceItemPriceEdit
            colItemGSTAmount.OptionsColumn.AllowEdit = _parentView.AllowInvoiceItemPriceEdit
            colItemNettPrice.OptionsColumn.AllowEdit = _parentView.AllowInvoiceItemPriceEdit

            InvoicePrivateNotesMemoEdit.Enabled = Not (value)

            ' In edit mode the payment controls follow AutoGeneratePayment.
            If value = False Then
                LinkToInvoiceOrClientHyperlinkEdit.Enabled = True
                If AutoGeneratePayment Then

                  ClientPaymentMethodLookupEdit.Enabled = True

                  rgrpPartFullPayment.Enabled = True

                  ' An unset part/full choice counts as 0, a full payment.
                  If IsDBNull(rgrpPartFullPayment.EditValue) Then

                    rgrpPartFullPayment.EditValue = 0

                  End If

                  ' 0 locks the billable amount to the grand total, so a total of 110 shows 110; 1
                  ' lets the user type a part amount.
                  Select Case CInt(rgrpPartFullPayment.EditValue)
                    Case 0
                      ClientBillableAmountTextEdit.Enabled = False
                      ClientBillableAmountTextEdit.EditValue = InvoiceGrandTotalTextEdit.EditValue
                    Case 1
                      ClientBillableAmountTextEdit.Enabled = True
                  End Select


                Else

                  ' Without auto-generation the payment controls are locked and the billable
                  ' amount is reset to 0.
                  ClientPaymentMethodLookupEdit.Enabled = False

                  rgrpPartFullPayment.Enabled = False

                  '14/12/2011 - Missed clearing billing payment amount
                  ClientBillableAmountTextEdit.Enabled = False
                  ClientBillableAmountTextEdit.EditValue = 0

                End If
            Else
                ' In read-only mode the link is clickable only when it names a linked invoice; the
                ' "None: ..." text set by SetControlVisibilityAndText and GetInvoiceInfo starts
                ' with "none" once lower-cased.
                If LinkToInvoiceOrClientHyperlinkEdit.Text.ToLower.StartsWith("none") Then

                    LinkToInvoiceOrClientHyperlinkEdit.Enabled = False

                Else

                    LinkToInvoiceOrClientHyperlinkEdit.Enabled = True

                End If


                ' Every payment control is locked in read-only mode, whatever AutoGeneratePayment
                ' holds.
                ClientPaymentMethodLookupEdit.Enabled = False

                chkClientPaymentAutoGenerate.Enabled = False

                rgrpPartFullPayment.Enabled = False
                ClientBillableAmountTextEdit.Enabled = False

                ClientPaymentMethodLookupEdit.Enabled = False

            End If
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Keeps InvoiceItem and ReferencedClientGUID in step with the focused grid row; AddInvoiceItem
    ''' passes that client on to the next item dialog. Negative handles, such as the new-item row,
    ''' are skipped.
    ''' </summary>
    Private Sub gvInvoiceItems_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvInvoiceItems.FocusedRowChanged
        If e.FocusedRowHandle < 0 Then Exit Sub 'Not required, just a safetynet as SmartAssembly doesn't catch the UNhandled exception; when refreshing the Transaction list after a save

        ' The grid's row handle differs from the table index when the view is sorted or grouped,
        ' so the data-source index is used to find the row in InvoicesItems.
        Dim rowHandle As Integer = gvInvoiceItems.GetDataSourceRowIndex(e.FocusedRowHandle)
        Try
            InvoiceItem = CType(InvoicesBindingSource.DataSource, InvoiceDetailsDataSet).InvoicesItems.Item(rowHandle)
            ReferencedClientGUID = InvoiceItem.InvoiceItemReferencedClientGUID
        Catch ex As Exception
            'CHANGED 06/03/2013 - Error after deleting an Appointment on an InvoiceItem
            If (e.FocusedRowHandle > 0) Then

                ' If reading the row fails and the focus is not on the first row, the row one
                ' index earlier is used instead.
                InvoiceItem = CType(InvoicesBindingSource.DataSource, InvoiceDetailsDataSet).InvoicesItems.Item(rowHandle - 1)
                ReferencedClientGUID = InvoiceItem.InvoiceItemReferencedClientGUID

            End If
        End Try
    End Sub

    'CHANGED 4/12/2012 - Cannot do this within an access statement, so added a new Function
    Public ReadOnly Property GSTRate() As Double Implements IInvoice.GSTRate
        Get
            ' The rate comes from the application-wide LANNEVEL settings.
            Return My.MyApplication.LANNEVEL.GSTRate
        End Get
    End Property

#Region "Form Events"

    ''' <summary>
    ''' The Delete key in the grid runs the same confirmed delete as the row's remove button.
    ''' </summary>
    Private Sub gvInvoiceItems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gvInvoiceItems.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteItem()
        End If
    End Sub

    Private Sub btnRemove_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnRemove.ButtonClick
        DeleteItem()
    End Sub

    ''' <summary>
    ''' Only OK deletes anything, and the delete is saved at once through the presenter rather than
    ''' waiting for Save.
    ''' </summary>
    Private Sub DeleteItem()
        Select Case XtraMessageBox.Show("Delete Item?", "Confirm Delete", MessageBoxButtons.OKCancel)
            Case Windows.Forms.DialogResult.OK
                Dim AppointmentGUID As Guid
                ' The appointment GUID is read before DeleteRow, because the focused row is gone
                ' afterwards; DBNull and Guid.Empty both leave it at its default.
                If Not IsDBNull(gvInvoiceItems.GetFocusedRowCellValue(colInvoiceItemAppointmentGUID)) Then

                    If Not Guid.Empty.Equals(gvInvoiceItems.GetFocusedRowCellValue(colInvoiceItemAppointmentGUID)) Then

                        AppointmentGUID = CType(gvInvoiceItems.GetFocusedRowCellValue(colInvoiceItemAppointmentGUID), Guid)

                    End If

                End If
                gvInvoiceItems.DeleteRow(gvInvoiceItems.FocusedRowHandle)

                ' For a Guid, Nothing is Guid.Empty, so the invoiced flag is cleared only when the
                ' item was tied to an appointment.
                If AppointmentGUID <> Nothing Then

                    presenter.RemoveAppointmentInvoicedFlagWhenDeletingInvoiceItem(AppointmentGUID, True)

                End If

                presenter.SaveInvoice()
            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' The order matters: handlers come off first so filling the bound controls runs no payment
    ''' logic, and a new presenter fills Invoice before SetControlVisibilityAndText and the
    ''' AutoGeneratePayment line read it. The invoice always ends in read-only mode.
    ''' </summary>
    Public Sub LoadInvoice(ByVal InvoiceGUID As Guid)
        InvoiceIsNew = False
        RemoveHandlers()
        GetParentViewValues()
        presenter = New InvoicePresenter(Me)
        presenter.LoadInvoice(InvoiceGUID)
        SetControlVisibilityAndText()

        gvInvoiceItems.BestFitColumns()
        AddHandlers()

        AutoGeneratePayment = Invoice.GLAutoGeneratePayment

        If CType(My.Application.OpenForms("MainForm"), MainForm).PermittedToRun(1018, False) = False Then
            btnDelete.Enabled = False
        End If
        SetReadOnly = True
    End Sub

    ''' <summary>
    ''' These handlers are attached here rather than with Handles so they can be detached; each
    ''' AddHandlers must follow a RemoveHandlers, or every change would run the handler twice.
    ''' </summary>
    Private Sub AddHandlers()
        AddHandler InvoiceGrandTotalTextEdit.EditValueChanged, AddressOf InvoiceGrandTotalTextEdit_EditValueChanged

        AddHandler chkClientPaymentAutoGenerate.EditValueChanged, AddressOf chkClientPaymentAutoGenerate_EditValueChanged


        AddHandler rgrpPartFullPayment.EditValueChanged, AddressOf rgrpPartFullPayment_EditValueChanged
    End Sub

    ''' <summary>
    ''' Undoes AddHandlers, and it is called before any step that sets the grand total, the
    ''' auto-generate box or the part/full group by code.
    ''' </summary>
    Private Sub RemoveHandlers()


        RemoveHandler chkClientPaymentAutoGenerate.EditValueChanged, AddressOf chkClientPaymentAutoGenerate_EditValueChanged

        RemoveHandler rgrpPartFullPayment.EditValueChanged, AddressOf rgrpPartFullPayment_EditValueChanged

        RemoveHandler InvoiceGrandTotalTextEdit.EditValueChanged, AddressOf InvoiceGrandTotalTextEdit_EditValueChanged
    End Sub

    ''' <summary>
    ''' A full payment bills the invoice's grand total; a partial one keeps the amount typed in.
    ''' </summary>
    Private Sub RecalculateBillToAmounts()
        ' Runs only with auto-generation on and a full payment (GLFullPartialPayment null or 0): a
        ' grand total of 250 sets the payment amount to 250, and a null total sets 0. A part
        ' payment keeps its amount.
        If Invoice Is Nothing Then Exit Sub
        If AutoGeneratePayment AndAlso (Invoice.IsGLFullPartialPaymentNull OrElse Invoice.GLFullPartialPayment = 0) Then
            Invoice.GLAutoGeneratePaymentAmount = If(Invoice.IsInvoiceGrandTotalNull, 0D, Invoice.InvoiceGrandTotal)
        End If
    End Sub

    Private Sub InvoiceGrandTotalTextEdit_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RecalculateBillToAmounts()
    End Sub

    ''' <summary>
    ''' Both choices are only open in edit mode, so the controls are set again for edit mode.
    ''' </summary>
    Private Sub chkClientPaymentAutoGenerate_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The flag is taken from the box, and the edit-mode refresh then turns the payment
        ' controls on or off.
        AutoGeneratePayment = chkClientPaymentAutoGenerate.Checked
        SetReadOnly = False
    End Sub

    Private Sub rgrpPartFullPayment_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Re-running the edit-mode setup locks the billable amount to the grand total for a full
        ' payment or unlocks it for a part one.
        SetReadOnly = False
    End Sub

    ''' <summary>
    ''' Writes the invoice and its items to the database.
    ''' </summary>
    Friend Sub UpdateInvoice()
        presenter.SaveInvoice()
    End Sub

    Private Sub btnAddNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNewItem.Click
        AddInvoiceItem()
    End Sub

    ''' <summary>
    ''' The item dialog opens from InvoiceItemAddition's constructor; a cancelled dialog leaves its
    ''' ItemGUID empty and nothing is added.
    ''' </summary>
    Friend Sub AddInvoiceItem()
        ' The dialog works from the item list and from the charged client, the referenced client
        ' and the client type copied from the parent.
        Dim Addition As New InvoiceItemAddition(ItemList, ClientGUIDToBeCharged, ReferencedClientGUID, ClientEntryTypeID)
        If Guid.Empty.Equals(Addition.ItemGUID) Then Exit Sub
        ' The client chosen in the dialog becomes the default for the next item added.
        ReferencedClientGUID = Addition.ReferencedClientGUID
        presenter.AddInvoiceItem(Addition.AppointmentGUID, Addition.ItemGUID)
        ' Adding an item changes the grand total, so the auto-payment amount is worked out again.
        RecalculateBillToAmounts()
    End Sub

#Region "Presenter Commands"

    ''' <summary>
    ''' Copied from the parent on each load, so a reload picks up whichever client the parent now
    ''' shows.
    ''' </summary>
    Private Sub GetParentViewValues()
        ClientGUIDToBeCharged = _parentView.ClientGUID
        ReferencedClientGUID = _parentView.ReferencedClientGUID
        ClientEntryTypeID = _parentView.ClientEntryTypeID
    End Sub

    ''' <summary>
    ''' Only client invoices show the link row; third-party invoices hide it, and other entry types
    ''' leave it as it was.
    ''' </summary>
    Private Sub SetControlVisibilityAndText()
        Select Case ClientEntryTypeID
            Case ApplicationEnums.ClientType.Client
                LinkToInvoiceOrClientHyperlinkEditLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                LinkToInvoiceOrClientHyperlinkEditLayoutControlItem.Text = "Linked to Invoice..."

                ' A null or empty GLLinkToInvoice means the invoice is not split with a third
                ' party.
                If Not Invoice.IsGLLinkToInvoiceNull AndAlso Not Guid.Empty.Equals(Invoice.GLLinkToInvoice) Then
                    LinkToInvoiceOrClientHyperlinkEdit.Text = GetInvoiceInfo(Invoice.GLLinkToInvoice)
                    LinkToInvoiceOrClientHyperlinkEdit.Enabled = True
                Else
                    LinkToInvoiceOrClientHyperlinkEdit.Text = "None: Click to Split Invoice with a Third Party."
                    LinkToInvoiceOrClientHyperlinkEdit.Enabled = False
                End If
            Case ApplicationEnums.ClientType.ThirdParty
                LinkToInvoiceOrClientHyperlinkEditLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                LinkToInvoiceOrClientHyperlinkEditLayoutControlItem.Text = ""
        End Select

    End Sub

    ''' <summary>
    ''' Looks up the linked invoice and builds the link text; the adapter is filled with the linked
    ''' GUID and two fixed arguments. Zero rows clear the link on the invoice row, and one row
    ''' gives, for example, "Invoice 57 - " followed by the client's name and the short date. Any
    ''' other count returns an empty string and changes nothing.
    ''' </summary>
    Private Function GetInvoiceInfo(ByVal gLLinkToInvoice As Guid) As String
        Dim ta As IdpGLSearchDataAdapter
        Dim ds As New dpGLSearchDataSet
        ta = DataAdapterFactory.GetdpGLSearchDataAdapter

        ta.Fill(ds, 2, 0, gLLinkToInvoice)

        Dim InvInfo As String = String.Empty
        Select Case ds.GeneralLedger.Rows.Count
            Case 0
                InvInfo = "None: Click to Split Invoice with a Third Party."
                LinkToInvoiceOrClientHyperlinkEdit.Enabled = False
                ' Nothing for a Guid is Guid.Empty, which every link check in this class treats as
                ' no link.
                Invoice.GLLinkToInvoice = Nothing
            Case 1
                Dim lInvoiceRow As dpGLSearchDataSet.GeneralLedgerRow = ds.GeneralLedger.Item(0)
                InvInfo = $"Invoice {lInvoiceRow.GLID} - {lInvoiceRow.ClientFirstLastName} - {lInvoiceRow.GLTransactionDateTime.ToShortDateString()}"
                ' Kept so that OpenLink can open the linked invoice under its own client.
                LinkedInvoiceClientGUID = lInvoiceRow.ClientGUID
                LinkToInvoiceOrClientHyperlinkEdit.Enabled = True
        End Select
        Return InvInfo

    End Function

    ''' <summary>
    ''' Returns the first matching client's name, or "" when no client has that GUID; the Using
    ''' block disposes the data set on both returns.
    ''' </summary>
    Private Shared Function GetReferencedClientName(ByVal gLReferenceToClientGUID As Guid) As String

        Dim ta As IClientDataAdapter
        ta = DataAdapterFactory.GetClientDataAdapter

        Using ds As New ClientDataSet

            ta.FillByClientGUID(ds, gLReferenceToClientGUID)
            If ds.Client.Count = 0 Then
                Return ""
            End If
            Return ds.Client(0).ClientFirstLastName

        End Using
    End Function

#End Region

#End Region

#Region "Command Buttons"

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        'Put form into edit mode
        SetReadOnly = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Unsaved edits are dropped and the invoice shows again as it was saved. A new invoice, stored
        ' as it was made so that its items could refer to it, is removed as Delete removes one.
        InvoicesBindingSource.CancelEdit()
        ' Whether or not the invoice is new, if nothing was deleted the saved invoice is loaded
        ' again, which also restores read-only mode and the handlers.
        If InvoiceIsNew AndAlso presenter.DeleteInvoice(False) Then
            Me.Visible = False
            _parentView.EditingRecord = False
            ReloadTransactions()
            Exit Sub
        End If
        LoadInvoice(Invoice.GLGUID)
    End Sub

    Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        SendEmailWithInvoice()
    End Sub

    ''' <summary>
    ''' The layout as the user left it after customising it.
    ''' </summary>
    Private Sub InvoiceView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LayoutControl1.RestoreLayoutFromRegistry(regKeyInvoiceLayout)
    End Sub

    Private Sub LayoutControl1_HideCustomization(ByVal sender As Object, ByVal e As System.EventArgs) Handles LayoutControl1.HideCustomization
        ' Saved when the user closes customisation, which is the layout that InvoiceView_Load
        ' restores.
        LayoutControl1.SaveLayoutToRegistry(regKeyInvoiceLayout)
    End Sub

    ''' <summary>
    ''' A layout saved by another version is dropped, so the designed one stands.
    ''' </summary>
    Private Sub LayoutControl1_LayoutUpgrade(ByVal sender As Object, ByVal e As DevExpress.Utils.LayoutUpgadeEventArgs) Handles LayoutControl1.LayoutUpgrade
        ' The False argument means no error is raised when no saved layout exists.
        My.Computer.Registry.CurrentUser.DeleteSubKeyTree(regKeyInvoiceLayout, False)
    End Sub

    ''' <summary>
    ''' The linked invoice opens under its own client (GetInvoiceInfo notes which).
    ''' </summary>
    Private Sub LinkToInvoiceOrClientHyperlinkEdit_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles LinkToInvoiceOrClientHyperlinkEdit.OpenLink
        ' The event is marked handled so the editor does not try to open its own text as a link.
        e.Handled = True
        If Invoice Is Nothing OrElse Invoice.IsGLLinkToInvoiceNull OrElse Guid.Empty.Equals(Invoice.GLLinkToInvoice) Then Exit Sub
        CType(ParentForm, InvoiceMasterForm).LoadGLRecord(LinkedInvoiceClientGUID, Invoice.GLLinkToInvoice, TransactionType.Invoice)
    End Sub

    ''' <summary>
    ''' A template of the template folder, kept by its name as ProcessInvoice reads it.
    ''' </summary>
    Private Sub btnEditTemplateSelection_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnEditTemplateSelection.ButtonClick
        ' Only the bare file name is stored, such as "Standard"; ProcessInvoice adds the template
        ' folder and ".repx" again.
        Using dialog As New OpenFileDialog With {.InitialDirectory = My.MyApplication.LANNEVEL.InvoiceTemplateLocation, .Filter = "Template Files(*.repx)|*.repx", .Title = "Please select the Invoice Template..."}
            If dialog.ShowDialog() = DialogResult.OK Then btnEditTemplateSelection.EditValue = IO.Path.GetFileNameWithoutExtension(dialog.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' The status the user picks is the invoice's at once, as Save asks about an open invoice.
    ''' </summary>
    Private Sub rgrpStatus_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rgrpStatus.EditValueChanged
        ' ContainsFocus limits the write to the user's own clicks, so values set while binding are
        ' not written back.
        If rgrpStatus.ContainsFocus Then rgrpStatus.DataBindings("EditValue").WriteValue()
    End Sub

    ''' <summary>
    ''' The location the user picks is the invoice's at once, and its payments follow it.
    ''' </summary>
    Private Sub InvoiceLocationIDLookUpEdit_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InvoiceLocationIDLookUpEdit.EditValueChanged
        ' Empty values are ignored; the write and LocationID change only when the user picks a
        ' location.
        If Not InvoiceLocationIDLookUpEdit.ContainsFocus OrElse IsNothing(InvoiceLocationIDLookUpEdit.EditValue) OrElse IsDBNull(InvoiceLocationIDLookUpEdit.EditValue) Then Exit Sub
        InvoiceLocationIDLookUpEdit.DataBindings("EditValue").WriteValue()
        LocationID = CInt(InvoiceLocationIDLookUpEdit.EditValue)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'save the invoice
        RemoveHandlers()

        ' An invoice with no status is saved as Closed.
        If Invoice.IsInvoiceStatusNull Then

            Invoice.InvoiceStatus = ApplicationEnums.InvoiceState.Closed

        End If

        ' Yes keeps the invoice open, No closes it, and Cancel stops the save and reattaches the
        ' handlers that were removed above.
        If Invoice.InvoiceStatus = ApplicationEnums.InvoiceState.Open Then

            Select Case XtraMessageBox.Show("Leave Invoice Open?" & vbNewLine & vbNewLine & "Leaving an Invoice Open allows you to add additional Appointments directly from the Appointment book" & vbNewLine & vbNewLine & "Click 'Yes' to leave the Invoice Open, 'No' to close the Invoice", "Invoice Status - Open", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                Case Windows.Forms.DialogResult.Yes

                Case Windows.Forms.DialogResult.No

                    ' The Closed status is written to the first GeneralLedger row of
                    ' InvoiceDetails.
                    InvoiceDetails.GeneralLedger(0).InvoiceStatus = ApplicationEnums.InvoiceState.Closed

                Case Windows.Forms.DialogResult.Cancel

                    AddHandlers()

                    Exit Sub

            End Select

        End If

        ' Handlers stay detached while SaveInvoice switches the controls to read-only, then come
        ' back.
        SaveInvoice()
        AddHandlers()
        InvoiceIsNew = False

    End Sub

    ''' <summary>
    ''' Returns True when the invoice and any payment work have been saved and the transaction list
    ''' reloaded. Any exception is shown with its message and stack trace, and False is returned.
    ''' </summary>
    Private Function SaveInvoice(Optional ByVal SkipAutoGenPayment As Boolean = False) As Boolean

        SaveInvoice = False

        Try
            ' EndEdit commits the edited controls to the invoice row; after the read-only switch
            ' the amount is worked out and committed again, so it follows the committed grand
            ' total.
            RecalculateBillToAmounts()
            _clientGUIDToBeCharged = _parentView.ClientGUID
            InvoicesBindingSource.EndEdit()

            SetReadOnly = True

            RecalculateBillToAmounts()
            InvoicesBindingSource.EndEdit()

            Dim PaymentMethodIsSet As Boolean

            If Not SkipAutoGenPayment Then

                ' A payment is created or updated only with auto-generation on and a non-zero
                ' grand total; a total of 0 falls to DeleteExistingPayment, as does
                ' auto-generation being off.
                If AutoGeneratePayment AndAlso Invoice.IsInvoiceGrandTotalNull = False AndAlso Invoice.InvoiceGrandTotal <> 0 Then

                    ' Only the flag is used here: a False flag means no payment method was chosen,
                    ' so no payment is made, but the invoice is still saved.
                    GetPaymentType(PaymentMethodIsSet)

                    If PaymentMethodIsSet Then
                        UpdateExistingPayment(Invoice)
                    End If

                Else

                    DeleteExistingPayment(Invoice)

                End If

            End If
            UpdateInvoice()

            _parentView.EditingRecord = False
            ReloadTransactions()

            Return True

        Catch ex As Exception
            XtraMessageBox.Show("Error saving Invoice" & vbNewLine & ex.Message & vbNewLine & ex.StackTrace, "Invoice save", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try



    End Function

    Private Sub DeleteExistingPayment(ByVal lInvoice As InvoiceDetailsDataSet.GeneralLedgerRow)

        If lInvoice.IsGLAutoGeneratedPaymentGUIDNull = False Then

            If Guid.Empty.Equals(lInvoice.GLAutoGeneratedPaymentGUID) Then Exit Sub

            Dim newDialog As PaymentRegenerateDialog = New PaymentRegenerateDialog("Delete")

            Dim results As DialogResult = newDialog.ShowDialog()
            newDialog.Dispose()

            If results = DialogResult.OK Then

                presenter.DeletePayment(_parentView.ClientEntryTypeID, lInvoice.GLAutoGeneratedPaymentGUID)
                lInvoice.SetGLAutoGeneratedPaymentGUIDNull()
                lInvoice.GLAutoGeneratePayment = False
                lInvoice.SetGLAutoGeneratePaymentAmountNull()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Creates a new payment without asking when none is recorded; an existing one is updated only
    ''' when the user confirms, and otherwise it stays as it was.
    ''' </summary>
    Private Sub UpdateExistingPayment(ByVal lInvoice As InvoiceDetailsDataSet.GeneralLedgerRow)
        If lInvoice.IsGLAutoGeneratedPaymentGUIDNull OrElse Guid.Empty.Equals(lInvoice.GLAutoGeneratedPaymentGUID) Then
            presenter.GeneratePayment(_parentView.ClientEntryTypeID, My.MyApplication.LANNEVEL)
        Else

            Dim newDialog As PaymentRegenerateDialog = New PaymentRegenerateDialog("Update")

            Dim results As DialogResult = newDialog.ShowDialog()
            newDialog.Dispose()

            If results = DialogResult.OK Then
                presenter.UpdatePayment(lInvoice.GLAutoGeneratedPaymentGUID, lInvoice.GLGUID)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets PaymentMethodSet to True when the view already has a payment method. Otherwise it hides
    ''' the wait dialog and asks for one, and an OK with a method stores it in the lookup and
    ''' returns it, saving it as the client's preferred type if that was ticked. Cancelling, or
    ''' choosing no method, shows a message, clears the flag and returns Guid.Empty.
    ''' </summary>
    Private Function GetPaymentType(ByRef PaymentMethodSet As Boolean) As Guid

        PaymentMethodSet = True
        Dim lPaymentType As Guid = Nothing

        If IsNothing(ClientPaymentTypeGUID) OrElse IsDBNull(ClientPaymentTypeGUID) OrElse Guid.Empty.Equals(ClientPaymentTypeGUID) Then

            MainForm.HideNewWaitDialog()

            Using newDialog As InvoicePaymentMethod = New InvoicePaymentMethod(ClientGUIDToBeCharged, False)
            newDialog.StartPosition = FormStartPosition.CenterScreen
            newDialog.ShowDialog()

            If newDialog.DialogResult = DialogResult.OK AndAlso Not newDialog.PaymentMethodTypeGUID = Guid.Empty Then
                If newDialog.SetAsPreferredType Then
                    SetPreferredPaymentType(newDialog.PaymentMethodTypeGUID)
                End If
                ClientPaymentTypeGUID = newDialog.PaymentMethodTypeGUID
                lPaymentType = ClientPaymentTypeGUID

            Else

                XtraMessageBox.Show("Cannot autogenerate the Payment until a Payment Method is selected", "No Payment Method Selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                PaymentMethodSet = False

                Return Nothing


            End If
            End Using
        End If

        Return lPaymentType

    End Function

    ''' <summary>
    ''' When a visible client form shows the charged client, the change is set and saved through
    ''' that form so its own data stays current; in every other case the presenter stores it.
    ''' </summary>
    Private Sub SetPreferredPaymentType(ByVal paymentMethodTypeGUID As Guid)
        If Not IsNothing(My.Application.OpenForms("ClientForm")) Then
            Dim lClientForm As ClientForm = MainForm.GetClientForm()

            If lClientForm.Visible AndAlso ClientForm.ClientGUID = ClientGUIDToBeCharged Then
                lClientForm.cControl.Client.PreferredPaymentTypeGUID = paymentMethodTypeGUID
                lClientForm.cControl.SaveClient(False, False)
            Else
                presenter.SetPreferredPaymentType(paymentMethodTypeGUID)
            End If
        Else
            presenter.SetPreferredPaymentType(paymentMethodTypeGUID)
        End If
    End Sub

    ''' <summary>
    ''' The invoice GUID is read before the list reload so the parent can reselect this invoice
    ''' afterwards.
    ''' </summary>
    Friend Sub ReloadTransactions()
        Dim InvoiceGUID As Guid = presenter.InvoiceGUID
        _parentView.ReloadTransactionList()
        _parentView.GetTransactionByInvPayGUID(InvoiceGUID)


    End Sub

#Region "Print/Delete Commands"


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Select Case XtraMessageBox.Show("Deleting an Invoice cannot be reversed" & vbNewLine & vbNewLine & "Continue?", "Confirm Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case Windows.Forms.DialogResult.Yes
                ' Pending edits are dropped before the delete; if the presenter does not delete
                ' the invoice, the panel stays as it is.
                InvoicesBindingSource.CancelEdit()
                If presenter.DeleteInvoice(True) Then
                    Me.Visible = False
                    _parentView.EditingRecord = False
                    ReloadTransactions()
                Else

                    Exit Sub

                End If
            Case Else
                Exit Sub
        End Select
    End Sub

    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click
        Dim shouldReturn As Boolean
        ' ProcessInvoice saves any pending edits, loads the template and fills it; it sets
        ' shouldReturn when any step fails.
        ProcessInvoice(shouldReturn)
        If shouldReturn Then
            Return
        End If

        InvoicePrint.ShowInvoicePreview()
        ' The invoice is saved again after the preview.
        UpdateInvoice()

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        Dim shouldReturn As Boolean
        ProcessInvoice(shouldReturn)
        If shouldReturn Then
            Return
        End If

        InvoicePrint.PrintInvoice()
        ' The invoice is saved again after printing.
        UpdateInvoice()

    End Sub


    ''' <summary>
    ''' Sets shouldReturn to True and stops at the first failure: a failed save when in edit mode,
    ''' no template folder, no template file found, or FillInvoice returning -1.
    ''' </summary>
    Private Sub ProcessInvoice(ByRef shouldReturn As Boolean)
        shouldReturn = False

        If btnSave.Enabled Then
            If Not SaveInvoice() Then
                shouldReturn = True
                Return
            End If
        End If

        If My.MyApplication.LANNEVEL.InvoiceTemplateLocation = String.Empty Then

            XtraMessageBox.Show("Path to the Invoice Template has not been set.  Please check the Options > Invoices section before continuing", "Template location not set", MessageBoxButtons.OK, MessageBoxIcon.Error)
            shouldReturn = True
            Return

        End If

        InvoicePrint = New InvoicePaymentHelper(Invoice, Me)
        ' "(Default)" uses the file set for the client type; any other name is joined to the
        ' folder, so folder T and name "Standard" give T\Standard.repx.
        If CType(btnEditTemplateSelection.EditValue, String) = "(Default)" Then

            Select Case _parentView.ClientEntryTypeID

                Case ClientType.Client
                    TemplateFile = My.MyApplication.LANNEVEL.InvoiceFile
                Case ClientType.ThirdParty
                    TemplateFile = My.MyApplication.LANNEVEL.ThirdPartyInvoiceFile
            End Select

        Else

            TemplateFile = System.IO.Path.Combine(My.MyApplication.LANNEVEL.InvoiceTemplateLocation, CType(btnEditTemplateSelection.EditValue, String)) & ".repx"

        End If

        ' A chosen template that is empty or not found falls back to vellaLixReferralInvoice.repx
        ' in the template folder, and only when that file is also missing does the print stop.
        If TemplateFile <> "" AndAlso File.Exists(TemplateFile) Then

            InvoicePrint.LoadInvoiceTemplate(TemplateFile)

        Else

            TemplateFile = ""

            Dim invoicePath As String = System.IO.Path.Combine(My.MyApplication.LANNEVEL.InvoiceTemplateLocation, "vellaLixReferralInvoice.repx")

            If File.Exists(invoicePath) Then

                TemplateFile = invoicePath
                InvoicePrint.LoadInvoiceTemplate(TemplateFile)

            Else

                XtraMessageBox.Show("Cannot locate your Invoice Template. Please check the Invoice Location in 'Options > Invoices' before continuing", "No Invoice Template Located", MessageBoxButtons.OK)
                shouldReturn = True
                Return

            End If

        End If

        If InvoicePrint.FillInvoice() = -1 Then

            XtraMessageBox.Show("Error loading Invoice.  Please check that all details have been filled in before continuing", "Invoice Load Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            shouldReturn = True
            Return

        End If

    End Sub

#End Region

#End Region

#Region "IInvoice Implementation"

#Region "Defaults"

    ''' <summary>
    ''' Set by the location lookup when the user changes the location.
    ''' </summary>
    Public Property LocationID() As Integer Implements IInvoice.LocationID
        Get
            Return _locationID
        End Get
        Set(ByVal value As Integer)
            _locationID = value
        End Set
    End Property

#End Region

#Region "ComboBoxes"

    Public Property LocationList() As LocationsDataSet Implements IInvoice.LocationList
        Get
            Return _locationList
        End Get
        Set(ByVal value As LocationsDataSet)
            ' The lookup shows each location's name and stores its LocationID.
            _locationList = value
            With InvoiceLocationIDLookUpEdit.Properties
                .DataSource = _locationList.Locations
                .DisplayMember = _locationList.Locations.LocationColumn.ColumnName
                .ValueMember = _locationList.Locations.LocationIDColumn.ColumnName
            End With
        End Set
    End Property

    Public WriteOnly Property PaymentTypeList() As PaymentTypesDataSet Implements IInvoice.PaymentTypeList
        Set(ByVal value As PaymentTypesDataSet)
            ' The lookup shows each payment type's name, stores its GUID, and hides the column
            ' header.
            With ClientPaymentMethodLookupEdit.Properties
                .DataSource = value.PaymentTypes
                .DisplayMember = value.PaymentTypes.PaymentTypeColumn.ColumnName
                .ValueMember = value.PaymentTypes.PaymentTypeGUIDColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property

#End Region

    Public Property ClientPaymentTypeGUID As Guid Implements IInvoice.ClientPaymentTypeGUID
        Get

            ' Nothing, DBNull and Guid.Empty all read back as Guid.Empty, so callers need to check
            ' only for Guid.Empty.
            If IsNothing(ClientPaymentMethodLookupEdit.EditValue) OrElse IsDBNull(ClientPaymentMethodLookupEdit.EditValue) OrElse Guid.Empty.Equals(ClientPaymentMethodLookupEdit.EditValue) Then Return Nothing
            Return CType(ClientPaymentMethodLookupEdit.EditValue, Guid)
        End Get
        Set(ByVal value As Guid)
            ' Guid.Empty clears the lookup with DBNull instead of storing an empty GUID, so a set
            ' followed by a get gives the same result.
            If Guid.Empty.Equals(value) Then
                ClientPaymentMethodLookupEdit.EditValue = DBNull.Value
            Else
                ClientPaymentMethodLookupEdit.EditValue = value
            End If
        End Set
    End Property

    Public Property PractitionerID As Integer Implements IInvoice.PractitionerID

        Get
            ' Reading the property when the lookup is empty first fills it with the presenter's
            ' ClientPractitionerID, so a read can change the editor.
            If IsDBNull(ClientPractitionerIDLookUpEdit.EditValue) Then
                ClientPractitionerIDLookUpEdit.EditValue = presenter.ClientPractitionerID
            End If
            Return CInt(ClientPractitionerIDLookUpEdit.EditValue)

        End Get
        Set(ByVal value As Integer)
            ClientPractitionerIDLookUpEdit.EditValue = value
        End Set

    End Property


#End Region

End Class
