Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports vellaLix.Data
Imports DevExpress.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils

Public Class ClientAppointmentsView

#Region "Properties"

    Public Property AppointmentDate As Date
        Get
            Return _appointmentDate
        End Get
        Set(value As Date)
            _appointmentDate = value
        End Set
    End Property

#End Region

#Region "Fields"

    Private _appointmentDate As Date
    Private _session As UnitOfWork
    ''' <summary>
    ''' Set only as a side effect of IsAppointmentInvoiced returning True, so it holds the ledger
    ''' GUID of whichever appointment was checked last. GotoInvoice reads it straight after its own
    ''' check, so that check must stay right before the read.
    ''' </summary>
    Private _appointmentGLGUID As Guid
    Private _clientGUID As String

    ''' <summary>
    ''' Caches the tooltip for the last hovered Cancelled cell. The reason is then fetched once per
    ''' row rather than on every mouse move, and -1 means no row has been cached yet.
    ''' </summary>
    Private lastRowHandle As Integer = -1
    Private lastInfo As ToolTipControlInfo = Nothing

#End Region

#Region "Constructor"

    ''' <summary>
    ''' The session belongs to the caller, which also uses it for deletions. This form never
    ''' disposes it.
    ''' </summary>
    Sub New(ByVal session As UnitOfWork, ByVal clientGUID As String, ByVal clientName As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.mp16

        ' Add any initialization after the InitializeComponent() call.
        _session = session
        _clientGUID = clientGUID

        ' set client label
        Me.labelClient.Text = clientName

        '' set up lookupedit for Practitioner column
        Me.repoPractitionerLUE.DataSource = GetPractitioners()
        Me.repoPractitionerLUE.ValueMember = "UserID"       ' UserGUID mapped to UserID in ORM
        Me.repoPractitionerLUE.DisplayMember = "UserFirstLastName"  ' full name used for display purposes

        '' populate the appointment list
        PopulateList()

        ' sort by date
        Me.colAppointmentDate.SortOrder = ColumnSortOrder.Descending

        ' enable/disable controls only if appointments were populated
        Me.sbOK.Enabled = (Me.gvAppointments.RowCount > 0)
        ' The delete button is not gated here; an empty selection is handled by its own message.
        Me.btnPrint.Enabled = (Me.gvAppointments.RowCount > 0)

    End Sub


    Private Sub PopulateList()

        ' fetch appointments, and populate grid with selected client's appointments.
        Me.gcAppointments.DataSource = GetClientAppointments(_clientGUID)

    End Sub

#End Region

#Region "Session Mgmt"

    Function GetClientAppointments(ByVal clientGUID As String) As XPCollection(Of Appointments)

        ' populate collection with all appointments for selected client
        Return New XPCollection(Of Appointments)(_session, CriteriaOperator.Parse("Client.ClientGUID = ?", clientGUID))

    End Function


    Function GetPractitioners() As XPCollection(Of Users)

        ' populate collection with all users - used for lookupedits for Pract column.
        Dim users As New XPCollection(Of Users)(_session)

        Return users

    End Function

#End Region

#Region "Grid Event Handlers"

#Region "Navigation Methods"

    Private Sub sbOK_Click(sender As System.Object, e As System.EventArgs) Handles sbOK.Click
        ' set the appointment date and close the form
        SetAppointmentDateAndClose()

    End Sub

    Private Sub SetAppointmentDateAndClose()

        ' set the appointment date
        _appointmentDate = CDate(Me.gvAppointments.GetRowCellValue(Me.gvAppointments.FocusedRowHandle, colAppointmentDate).ToString)

        ' set the dialog result to OK and close the form
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub GotoInvoice()

        Dim mdiParent As MainForm
        Dim apptGUID As Guid

        ' activate mdiParent form
        mdiParent = CType(My.Application.OpenForms.Item("MainForm"), MainForm)

        ' Stops here when GetInvoiceView returns False.
        If Not mdiParent.GetInvoiceView Then Exit Sub

        ' Read from the hidden colAppointmentGUID column of the focused row.
        apptGUID = New Guid(Me.gvAppointments.GetRowCellValue(Me.gvAppointments.FocusedRowHandle, colAppointmentGUID).ToString)
        '' check if invoice exists

        If Not IsAppointmentInvoiced(apptGUID) Then
            XtraMessageBox.Show("Invoice not found. Please open the Invoice screen and select the Client to navigate to your record", "Invoice not found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '' check if variable has been populated
        If _appointmentGLGUID.ToString.Equals(String.Empty) Then
            XtraMessageBox.Show("Invoice ID not recognised. Please open the Invoice screen and select the Client to navigate to your record", "Invoice not recognised", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' navigate to invoice
        If CType(My.Application.OpenForms.Item("InvoiceMasterForm"), InvoiceMasterForm).LoadGLRecord(_appointmentGLGUID.ToString) Then

            ' The dialog closes only if LoadGLRecord returns True; otherwise it stays open.
            Me.Close()

            CType(My.Application.OpenForms.Item("InvoiceMasterForm"), InvoiceMasterForm).Activate()

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Two lookups. First find an invoice item whose appointment GUID (compared as a string)
    ''' matches, then find the general ledger record behind it. It returns False if either is
    ''' missing and leaves _appointmentGLGUID unchanged.
    ''' </summary>
    Function IsAppointmentInvoiced(ByVal AppointmentGUID As Guid) As Boolean

        Dim inv As InvoicesItems
        Dim gl As GeneralLedger

        '' check if appointment has  been associated with an invoice
        ' i.e. is there an invoice item that is linked to the appointment
        inv = _session.FindObject(Of InvoicesItems)(CriteriaOperator.Parse("InvoiceItemAppointmentGUID = ?", AppointmentGUID.ToString))

        ' if no invoice item found, then the appointment is not linked to an invoice
        If inv Is Nothing Then Return False

        '' check if invoice is in the general ledger
        ' i.e. is there an invoice(GL) related to the invoice item record
        gl = _session.FindObject(Of GeneralLedger)(CriteriaOperator.Parse("GLGUID = ?", inv.GeneralLedger.GLGUID))

        If gl Is Nothing Then Return False
        ' set GL guid
        _appointmentGLGUID = gl.GLGUID
        ' the appointment has an invoice
        Return True

    End Function


    Private Sub repoInvoicesHLE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles repoInvoicesHLE.Click
        '' navigate to invoice
        GotoInvoice()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        '' Print the grid

        ' hide the invoices column visibility
        Me.colInvoices.Visible = False

        ' print preview
        gcAppointments.ShowPrintPreview()

        ' set invoices column as visible
        Me.colInvoices.Visible = True

    End Sub

    ''' <summary>
    ''' This runs for each Invoices and Delete cell the grid asks about, and each call queries the
    ''' session through IsAppointmentInvoiced.
    ''' </summary>
    Private Sub gvAppointments_CustomRowCellEdit(sender As System.Object, e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gvAppointments.CustomRowCellEdit

        ' if cell is in the invoices column
        If e.Column.Name = "colInvoices" Then

            ' if appointment is not invoiced, disable navigation to invoice
            If Not IsAppointmentInvoiced(New Guid(e.CellValue.ToString)) Then
                ' colInvoices is bound to AppointmentGUID, so the cell value is the appointment
                ' GUID.
                e.RepositoryItem = Me.repoDisabledInvoicesBE

            End If

        End If

        'if the cell is in the Delete column
        If e.Column.Name = "colDelete" Then

            'Define isfuture and isinvoiced booleans and assign them
            Dim isfuture As Boolean = Not IsFutureDate(Convert.ToDateTime(gvAppointments.GetRowCellValue(e.RowHandle, colAppointmentDate)))
            Dim isinvoiced As Boolean = IsAppointmentInvoiced(New Guid(gvAppointments.GetRowCellValue(e.RowHandle, colAppointmentGUID).ToString))

            'If either are true, disable the delete/select checkbox
            If isfuture Or isinvoiced Then
                ' The read-only "(Unavailable)" button takes the checkbox's place, so rows that
                ' are past or invoiced cannot be ticked for deletion.
                e.RepositoryItem = Me.repoDisabledInvoicesBE
            End If


        End If

    End Sub

    ' Checks if the appointment date given is in the future or not. Returns a boolean value
    Private Function IsFutureDate(ByVal apptmentDate As Date) As Boolean
        ' The comparison is strict against local time, so an appointment starting exactly now
        ' counts as not in the future.
        If apptmentDate > Date.Now Then
            Return True
        End If
        Return False
    End Function


    Private Sub HyperLinkEdit1_Click(sender As System.Object, e As System.EventArgs) Handles HyperLinkEdit1.Click
        ' navigate to client profile
        Dim clientGuid As Guid = New Guid(_clientGUID)
        ClientSearchControlNew.GoToClient(clientGuid, Me)
    End Sub

#End Region


    Private Sub ToolTipController1_GetActiveObjectInfo(sender As Object,
        e As ToolTipControllerGetActiveObjectInfoEventArgs) Handles ToolTipController1.GetActiveObjectInfo

        ' Do nothing if the tooltip has already been assigned to an object.
        If e.Info IsNot Nothing Then Return

        If Not e.SelectedControl Is Me.gcAppointments Then Return
        Dim view As GridView = CType(Me.gcAppointments.FocusedView, GridView)
        ' Retrieve the cell under the mouse cursor and check whether it belongs to the Cancelled column.
        Dim info As GridHitInfo = view.CalcHitInfo(e.ControlMousePosition)
        If info.InRowCell AndAlso info.Column.Equals(colAppointmentCancelled) Then
            ' Only reassign the tip if it is not already assigned to the current cell.
            If lastRowHandle <> view.GetDataSourceRowIndex(info.RowHandle) Then
                lastRowHandle = view.GetDataSourceRowIndex(info.RowHandle)

                ' Assign the tip to the current cell.
                lastInfo = New ToolTipControlInfo(
                  New GridToolTipInfo(view, New CellToolTipInfo(
                  info.RowHandle, info.Column, "Text")),
                  GetCancelledReason(info.RowHandle))
            End If

            ' Assign the tip to the current object.
            e.Info = lastInfo
        End If
    End Sub

    Private Function GetCancelledReason(ByVal rowHandle As Integer) As String

        Dim cancelReason As String = ""
        ' The raw cell value is checked for Nothing and Guid.Empty before any lookup, so
        ' uncancelled rows give an empty tip.
        Dim cancelReasonGUID = gvAppointments.GetRowCellValue(rowHandle, colCancellationReason)

        ' if the cancellation reason is populated
        If Not IsNothing(cancelReasonGUID) Then
            If Not Guid.Empty.Equals(cancelReasonGUID) Then
                ' The name is read through a separate unit of work on the default data layer and
                ' disposed straight after, so the dialog's _session is not touched.
                Dim session As New UnitOfWork(XpoDefault.DataLayer)
                ' populate the tooltip value
                cancelReason = session.GetObjectByKey(Of CancellationReason)(cancelReasonGUID).CancellationReason_
                session.Dispose()

            End If
        End If

        Return cancelReason
    End Function

    Private Sub repoApptDateHLE_OpenLink(sender As Object, e As OpenLinkEventArgs) Handles repoApptDateHLE.OpenLink
        SetAppointmentDateAndClose()
    End Sub

    Private Function GetSelectedItems() As List(Of Appointments)

        ' Get the selected objects and consolidate.
        Dim SelectedItems As New List(Of Appointments)
        ' With no rows this is -1, so the loop does not run and an empty list is returned.
        Dim rows = gvAppointments.RowCount - 1

        ' for all rows in the grid
        For i = 0 To rows Step 1

            ' if the row is selected and an appointment
            If TryCast(gvAppointments.GetRow(i), Appointments).IsSelected Then

                ' add to list
                SelectedItems.Add(TryCast(gvAppointments.GetRow(i), Appointments))

            End If

        Next

        Return SelectedItems

    End Function


    ' DELETE BUTTON
    Private Sub sbDeleteSelectedAppointments_Click(sender As System.Object, e As System.EventArgs) Handles sbDeleteSelectedAppointments.Click

        'create dynamic list for active deletions
        Dim listToDelete As List(Of Appointments) = GetSelectedItems()

        'get how many are to be deleted.
        Dim numberOfItemsToDel As Integer

        'Make sure the listToDelete object is actually not nothing before trying to get a count
        If listToDelete IsNot Nothing Then


            numberOfItemsToDel = listToDelete.Count

            'check number of deletes
            If numberOfItemsToDel <= 0 Then
                XtraMessageBox.Show("There are no items to delete.", "Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else

                'Check if user really wants to delete, so that the user can cancel here
                If XtraMessageBox.Show(String.Format("You are about to delete   {0}   Appointment/s. Do you wish to proceed?", numberOfItemsToDel), "Confirm Deletion", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then

                    ' All deletions go through _session, which the caller passed in, and are
                    ' committed together in one call.
                    For Each appt As Appointments In listToDelete
                        _session.Delete(appt)
                    Next
                    ' commit the changes to the database
                    _session.CommitChanges()
                    ' Ignore tells the caller that appointments were deleted, as distinct from OK
                    ' (an appointment was chosen) or Cancel (Close).
                    Me.DialogResult = Windows.Forms.DialogResult.Ignore
                    Me.Close()
                End If


            End If
        Else
            XtraMessageBox.Show("There are no items to delete.", "Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
End Class
