Imports DevExpress.XtraEditors
Imports vellaLix.MPPresenter

''' <summary>
''' Dialog for picking one account item (and, where needed, an appointment and a client) for an
''' invoice; its choices are written into the shared InvoiceItemAddition, and the caller reads them
''' back after DialogResult is set.
''' </summary>
Public Class AddInvoiceItem
#Region "Private Members"
    ''' <summary>
    ''' Shared with the caller: this form writes ItemGUID, AppointmentGUID and ReferencedClientGUID
    ''' into it, and reads ClientEntryTypeID, ClientGUIDToBeCharged and any preset
    ''' ReferencedClientGUID from it.
    ''' </summary>
    Private _invoiceItemAddition As InvoiceItemAddition

    ''' <summary>
    ''' Unbilled appointments for the current client, built by GetAppointments; Nothing when no
    ''' client is known or the query returned no rows, which FocusedRowChanged uses to pick the
    ''' appointment prompt.
    ''' </summary>
    Private _dt As DataTable
#End Region

#Region "Constructor"
    Public Sub New(ByRef lInvoiceItemAddition As InvoiceItemAddition)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        DevExpress.XtraEditors.Popup.PopupBaseForm.ForceRemotingCompatibilityMode = True


        _invoiceItemAddition = lInvoiceItemAddition

        ' The client lookup is forced visible only for third-party accounts and hidden for
        ' family-member invoicing; any other client type keeps the designer's visibility.
        Select Case _invoiceItemAddition.ClientEntryTypeID
            Case ApplicationEnums.ClientType.ThirdPartyFamilyMember               'Invoicing for Adult
                ddClientLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Case ApplicationEnums.ClientType.ThirdPartyAccount               'Third Party Invoice
                ddClientLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End Select

        Me.Icon = My.Resources.mp16
    End Sub
#End Region


#Region "Control Events"
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddItem()
    End Sub
    Private Sub AddItem()
        ' Third-party invoices need a client, and Guid.Empty counts as no selection; the message
        ' box returns without closing so the user can fix it.
        If _invoiceItemAddition.ClientEntryTypeID = ApplicationEnums.ClientType.ThirdPartyAccount Then               'Third Party Invoice
            If IsNothing(ddClient.EditValue) _
            OrElse (Guid.Empty).Equals(ddClient.EditValue) Then
                XtraMessageBox.Show("Please select a Client before attempting to add an Item", _
                                    "Third Party Invoice - No Client Selected", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Exclamation)
                Exit Sub 'Not ready to add the item yet
            Else
                ' ddClient_EditValueChanged already stores this value, but it is set again here so
                ' the object matches the lookup at the moment of adding.
                _invoiceItemAddition.ReferencedClientGUID = ddClient.EditValue
            End If
        End If

        ' Add is only reachable with a focused data row (see FocusedRowChanged), so the item GUID
        ' comes from that row.
        _invoiceItemAddition.ItemGUID = gvAccountItems.GetFocusedRowCellValue(colItemGUID)
        ' An absent or empty appointment is stored as Guid.Empty, which the consultation check
        ' below relies on.
        If IsDBNull(ddAppointments.EditValue) _
        OrElse (Guid.Empty).Equals(ddAppointments.EditValue) Then
            _invoiceItemAddition.AppointmentGUID = Guid.Empty
        Else
            _invoiceItemAddition.AppointmentGUID = ddAppointments.EditValue
        End If

        ' Consultation items must be tied to an appointment; for example, a consultation row with
        ' no appointment chosen shows the warning and keeps the dialog open, while a
        ' non-consultation row closes with OK.
        If CBool(gvAccountItems.GetFocusedRowCellValue(colIsConsultationType)) _
        AndAlso _invoiceItemAddition.AppointmentGUID = Guid.Empty Then
            XtraMessageBox.Show("A Consultation Item has been selected, but no corresponding Appointment has been selected." & vbNewLine & _
                                "Please select an Appointment Date before continuing", _
                                "Appointment not selected", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
            Exit Sub 'Not ready to add the item yet
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel clears the item and appointment so a caller that ignores DialogResult still sees
        ' nothing chosen; ReferencedClientGUID is left as it was.
        _invoiceItemAddition.ItemGUID = Guid.Empty
        _invoiceItemAddition.AppointmentGUID = Guid.Empty
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Items load first; appointment failures are reported rather than thrown so the dialog still
    ''' opens, and the client list is only loaded for third-party invoices.
    ''' </summary>
    Private Sub AddInvoiceItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        GetItems()
        Try
            GetAppointments()
        Catch ex As Exception
            HandledExceptionManager.ReportBug("GetApp " & ex.Message & vbCrLf & ex.StackTrace, _
                                              True)
        End Try
        If _invoiceItemAddition.ClientEntryTypeID = ApplicationEnums.ClientType.ThirdPartyAccount Then               'Third Party Invoice
            GetClients()
        End If

    End Sub
    ''' <summary>
    ''' Fills the client lookup, showing and sorting by the name order the application setting
    ''' selects, with ClientGUID as the stored value.
    ''' </summary>
    Private Sub GetClients()
        Dim CleanUpComboBoxes As Boolean = True
        Dim dpClientListDS As New MPBF.dpClientListDataSet
        Dim fda As MPBF.IdpClientListDataAdapter = MPBF.DataAdapterFactory.GetdpClientListDataAdapter
        fda.Fill(dpClientListDS, 1, 0, False, False)

        Dim dv As DataView = dpClientListDS.Client.DefaultView
        With ddClient.Properties
            If My.MyApplication.LANNEVEL.ClientNameLastFirst Then
                .Columns("ClientLastFirstName").Visible = True
                .Columns("ClientFirstLastName").Visible = False
                dv.Sort = "ClientLastFirstName"
                .DisplayMember = dpClientListDS.Client.ClientLastFirstNameColumn.ColumnName
            Else
                .Columns("ClientLastFirstName").Visible = False
                .Columns("ClientFirstLastName").Visible = True
                dv.Sort = "ClientFirstLastName"
                .DisplayMember = dpClientListDS.Client.ClientFirstLastNameColumn.ColumnName
            End If
            .ValueMember = dpClientListDS.Client.ClientGUIDColumn.ColumnName
            .DataSource = dpClientListDS.Client
        End With

        Dim InvoicesDA As MPBF.IGeneralLedgerDataAdapter1 = MPBF.DataReaderFactory.GetInvoicesDataAdapter
        Dim MultipleClientsPerInvoice As Boolean = InvoicesDA.GetMultipleClientsPerInvoice

        'If not (Guid.Empty), then set the value for the ddClient Lookup
        If Not (Guid.Empty).Equals(_invoiceItemAddition.ReferencedClientGUID) Then
            ddClient.EditValue = _invoiceItemAddition.ReferencedClientGUID
            If Not MultipleClientsPerInvoice Then
                ddClient.Enabled = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Fills the designer dataset behind the account items grid.
    ''' </summary>
    Private Sub GetItems()
        Dim da As MPBF.IdpAccountItemsDataAdapter = MPBF.DataAdapterFactory.GetdpAccountItemsDataAdapter
        da.Fill(DpAccountItemsDataSet1)
    End Sub

    ''' <summary>
    ''' Lists the client's appointments that are not cancelled and not yet linked to any invoice
    ''' item: the right outer join keeps every appointment, and the IS NULL test keeps only those
    ''' with no matching invoice item.
    ''' </summary>
    Private Sub GetAppointments()
        Dim dr As IDataReader
        Dim cmd As IDbCommand
        Dim sql As String
        sql = _
            "SELECT Appointments.ClientGUID, " & _
            "Appointments.AppointmentGUID, " & _
            "Appointments.AppointmentStartTime " & _
            "FROM InvoicesItems RIGHT OUTER JOIN " & _
            " Appointments ON InvoicesItems.InvoiceItemAppointmentGUID = Appointments.AppointmentGUID " & _
            "WHERE (InvoicesItems.InvoiceItemAppointmentGUID IS NULL) " & _
            "AND (Appointments.AppointmentCancelled = 0) " & _
            "AND (Appointments.ClientGUID = '{0}')"

        cmd = MPLicense.Config.getDBCommand
        ' Cleared first so a previous client's appointments do not survive a reload for a
        ' different client.
        _dt = Nothing
        Dim thisClientGUID As Guid
        Try
            With cmd
                ' Family-member invoicing looks up the client being charged, third-party invoicing
                ' the selected client; any other type leaves the GUID empty and the method exits.
                Select Case _invoiceItemAddition.ClientEntryTypeID
                    Case ApplicationEnums.ClientType.ThirdPartyFamilyMember               'Invoicing for Adult
                        thisClientGUID = _invoiceItemAddition.ClientGUIDToBeCharged

                    Case ApplicationEnums.ClientType.ThirdPartyAccount               'Third Party Invoice
                        thisClientGUID = _invoiceItemAddition.ReferencedClientGUID

                End Select
                ' Leaving here still runs the Finally block, which closes and disposes the
                ' command.
                If IsNothing(thisClientGUID) _
                OrElse thisClientGUID.Equals(Guid.Empty) Then Exit Sub
                ' The client GUID is formatted into the {0} placeholder of the query text.
                .CommandText = String.Format(sql, thisClientGUID)
                .Connection.Open()
                dr = .ExecuteReader
                With dr
                    While .Read()
                        ' The table is created from the reader's schema on the first row only, so
                        ' a query with no rows leaves _dt as Nothing.
                        If _dt Is Nothing Then
                            _dt = New DataTable("Appointments")

                            Dim dtSchema As DataTable = .GetSchemaTable
                            If dtSchema Is Nothing Then Exit While
                            For Each row As DataRow In dtSchema.Rows
                                _dt.Columns.Add(row("ColumnName").ToString, _
                                                Type.GetType(row("DataType").ToString()))
                            Next
                        End If
                        Dim row1 As DataRow = _dt.NewRow()
                        ' The array is sized to the column count so GetValues copies one whole row
                        ' into it.
                        Dim arr(_dt.Columns.Count - 1) As Object
                        dr.GetValues(arr)
                        row1.ItemArray = arr
                        _dt.Rows.Add(row1)
                    End While
                End With
            End With
        Finally
            If dr IsNot Nothing Then dr.Close()
            cmd.Connection.Close()
            cmd.Dispose()
        End Try
        ' The data source is assigned even when _dt is Nothing, which empties the lookup; the
        ' display and value columns are only set when a table exists.
        With ddAppointments.Properties
            .DataSource = _dt
            If IsNothing(_dt) Then Exit Sub
            .DisplayMember = _dt.Columns("AppointmentStartTime").ColumnName
            .ValueMember = _dt.Columns("AppointmentGUID").ColumnName

        End With
    End Sub


#End Region

    ''' <summary>
    ''' Double-click adds only when Add is enabled, which means a data row is focused.
    ''' </summary>
    Private Sub gvAccountItems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvAccountItems.DoubleClick
        If btnAdd.Enabled Then AddItem()
    End Sub

    Private Sub gvAccountItems_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvAccountItems.FocusedRowChanged
        ' Negative row handles mean no data row is focused, so Add is disabled.
        If e.FocusedRowHandle >= 0 Then
            ' The appointment picker is only usable for consultation items.
            ddAppointments.Enabled = CBool(gvAccountItems.GetFocusedRowCellValue(colIsConsultationType))
            ' The prompt text is only changed while no appointment is selected: it says none are
            ' available when _dt is empty, otherwise it asks for a choice, and non-consultation
            ' items show Not Applicable.
            If ddAppointments.Enabled AndAlso ddAppointments.EditValue Is Nothing Then
                If IsNothing(_dt) _
                OrElse _dt.Rows.Count = 0 Then
                    'Appointments have not been recorded
                    ddAppointments.Properties.NullText = "[No Appointments available for Invoicing]"
                Else
                    ddAppointments.Properties.NullText = "[Select an Appointment Date/Time]"
                End If
            ElseIf ddAppointments.EditValue Is Nothing Then
                ddAppointments.Properties.NullText = "[Not Applicable]"
            End If
            btnAdd.Enabled = True
        Else
            btnAdd.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Changing client stores the new GUID, drops the old appointment choice and reloads
    ''' appointments for that client.
    ''' </summary>
    Private Sub ddClient_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddClient.EditValueChanged
        _invoiceItemAddition.ReferencedClientGUID = ddClient.EditValue
        ddAppointments.EditValue = Nothing
        GetAppointments()
    End Sub
End Class
