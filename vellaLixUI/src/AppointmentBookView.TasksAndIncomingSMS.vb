' Handles the appointment book's task grids, the incoming SMS reply grid, task message tooltips,
' emailing a day's appointment list as a PDF, and choosing a network folder for client documents.
' Grid button and double-click events find the grid's focused task and pass it to ProcessTask or
' presenter.DeleteTask. Marking an SMS reply complete sets the flag on the row object, then asks
' the presenter to update. Both task grids share one tooltip cache (lastRowHandle, lastColumn,
' ttInfo). The email action depends on the _apptDayPrint fields, and it exits early unless a date
' and a nonzero practitioner ID are present.
Imports System.IO
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraRichEdit
Imports vellaLix.MPPresenter
Imports vellaLix.Data

Partial Public Class AppointmentBookView
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements IAppointmentBook, IAppointmentsReminders, IPractitionerSchedule



#Region " Usings & Declarations "

    ''' <summary>
    ''' Signature for handlers that show a notification with a title, a message and a background
    ''' colour.
    ''' </summary>
    Public Delegate Sub ShowNotifyEventHandler(Title As String, Message As String, BackColor As System.Drawing.Color)


    'most recent activeView is stored in _activeView field.


    '
    ' store the user name for the current user so different users can save different 'opening'
    ' arrangements (layout) of the reminder window.
    '


    ' Declare a new field to store the row handle.

#End Region

    ''' <summary>
    ''' Shows the task dialog modally in the centre of the screen. Only an OK result makes the
    ''' presenter reload tasks, so cancelling leaves the grids as they are.
    ''' </summary>
    Private Sub CreateEditTasks(ByVal frmNewTask As NewTaskView)

        ' force the location of the frm for aesthetic purposes.
        frmNewTask.StartPosition = FormStartPosition.CenterScreen
        Dim dr As DialogResult = frmNewTask.ShowDialog()
        If dr = Windows.Forms.DialogResult.OK Then
            presenter.UpdateTasks()
        End If

    End Sub

    Private Sub gvTasks_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gvClientTasks.DoubleClick, gvMyTasks.DoubleClick

        Dim gv As GridView = DirectCast(sender, GridView)
        ' Control.MousePosition is in screen coordinates, and CalcHitInfo expects coordinates
        ' relative to the grid control, so the point is converted first.
        Dim pt As Point = gv.GridControl.PointToClient(Control.MousePosition)
        Dim info As GridHitInfo = gv.CalcHitInfo(pt)

        ' Double-clicks on headers, group rows or empty space fall through, so a task opens only
        ' from a row or cell hit.
        If info.InRow Or info.InRowCell Then

            ProcessTask(gv)
        End If

    End Sub


    Private Sub ToolTipController1_GetActiveObjectInfo(ByVal sender As Object, ByVal e As DevExpress.Utils.ToolTipControllerGetActiveObjectInfoEventArgs) Handles ToolTipController1.GetActiveObjectInfo

        ' A new ToolTipControlInfo is built only when the hovered cell changes. While the mouse
        ' stays in one cell, the controller keeps getting the same object. The text always comes
        ' from colMessage, whichever column is hovered.
        If e.Info Is Nothing AndAlso e.SelectedControl Is grdClientTasks Then
            Dim view As GridView = TryCast(grdClientTasks.FocusedView, GridView)
            Dim hi As GridHitInfo = view.CalcHitInfo(e.ControlMousePosition)
            If hi.InRowCell Then
                If Me.ttInfo Is Nothing OrElse hi.RowHandle <> Me.lastRowHandle OrElse hi.Column IsNot Me.lastColumn Then
                    Me.lastRowHandle = hi.RowHandle
                    Me.lastColumn = hi.Column
                    Dim text As String = view.GetRowCellDisplayText(hi.RowHandle, Me.colMessage)
                    ' The ID joins row handle and column name, so row 3 under column colSubject
                    ' gives "3 - colSubject", a distinct key for each cell.
                    Dim id As String = String.Format("{0} - {1}", hi.RowHandle, hi.Column.Name)
                    Me.ttInfo = New DevExpress.Utils.ToolTipControlInfo(CObj(id), text)
                End If
            Else
                ' Leaving the cell area clears the cache, so coming back to the same cell builds a
                ' fresh tooltip.
                Me.ttInfo = Nothing
            End If
            If Me.ttInfo IsNot Nothing Then
                e.Info = Me.ttInfo
            End If

        ElseIf e.Info Is Nothing AndAlso e.SelectedControl Is grdMyTasks Then
            Dim view As GridView = TryCast(grdMyTasks.FocusedView, GridView)
            Dim hi As GridHitInfo = view.CalcHitInfo(e.ControlMousePosition)
            If hi.InRowCell Then
                If Me.ttInfo Is Nothing OrElse hi.RowHandle <> Me.lastRowHandle OrElse hi.Column IsNot Me.lastColumn Then
                    Me.lastRowHandle = hi.RowHandle
                    Me.lastColumn = hi.Column
                    Dim text As String = view.GetRowCellDisplayText(hi.RowHandle, Me.colMessage)
                    Dim id As String = String.Format("{0} - {1}", hi.RowHandle, hi.Column.Name)
                    Me.ttInfo = New DevExpress.Utils.ToolTipControlInfo(CObj(id), text)
                End If
            Else
                Me.ttInfo = Nothing
            End If
            If Me.ttInfo IsNot Nothing Then
                e.Info = Me.ttInfo
            End If
        End If

    End Sub

    Private Sub repobtnDelete_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles repobtnDelete.ButtonClick
        Const Message As String = "Delete Record?"
        Const Caption As String = "Confirm Delete"

        Dim result = XtraMessageBox.Show(Message, Caption, MessageBoxButtons.OKCancel) ' Popup the messagebox
        Select Case result
            Case Windows.Forms.DialogResult.OK
                ' The in-place ButtonEdit's Parent is the GridControl hosting it, and its name
                ' decides which grid's DefaultView supplies the focused row.
                Select Case DirectCast(sender, ButtonEdit).Parent.Name
                    Case grdClientTasks.Name, grdMyTasks.Name
                        Dim gv As GridView = DirectCast(DirectCast(sender, ButtonEdit).Parent, GridControl).DefaultView
                        ' Deletion works by the task's TaskGUID from the focused row, not by row
                        ' handle.
                        Dim gv_GUID As Guid = CType(gv.GetFocusedRowCellValue("TaskGUID"), Guid)
                        presenter.DeleteTask(gv_GUID)
                End Select
            Case Windows.Forms.DialogResult.Cancel
                ' ignore
        End Select

    End Sub

    Private Sub repobtnOpen_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles repobtnOpen.ButtonClick
        Select Case DirectCast(sender, ButtonEdit).Parent.Name
            Case grdClientTasks.Name, grdMyTasks.Name
                ' Resolves the grid the same way the delete button does, then opens the focused
                ' task through ProcessTask.
                Dim gv As GridView = DirectCast(DirectCast(sender, ButtonEdit).Parent, GridControl).DefaultView
                ProcessTask(gv)
        End Select

    End Sub

    Private Sub mnuIncomingSMS_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuIncomingSMS.ItemClicked
        ProcessIncomingSMS()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then marks the focused reply complete. Answering No leaves the row
    ''' untouched.
    ''' </summary>
    Private Sub ProcessIncomingSMS()

        Const Message As String = "Are you sure you want to mark this Reply Message 'Completed'?"
        Const Caption As String = "Confirm Action"

        Dim result = XtraMessageBox.Show(Message, Caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) ' Popup the messagebox
        Select Case result
            Case Windows.Forms.DialogResult.Yes
                Dim view As GridView = gvIncomingSMS
                ' The focused row handle overwrites any handle recorded by the popup-menu handler,
                ' so the focused row is the one acted on.
                incomingSMSRowHandle = view.FocusedRowHandle
                ' GetRow gives Nothing when no row is focused. The check below then skips both the
                ' flag change and the presenter call.
                Dim thisTask As vellaLix.Data.Task = DirectCast(view.GetRow(incomingSMSRowHandle), vellaLix.Data.Task)
                ' mark the Incoming RE: Message/Reply Message as Completed.
                If thisTask IsNot Nothing Then
                    thisTask.Completed = True
                    ' The Completed flag is set on the row object first, and the presenter is
                    ' called after that to update incoming SMS.
                    presenter.UpdateIncomingSMS()
                End If

            Case Windows.Forms.DialogResult.No
                ' Reply message stays unread
        End Select

    End Sub

    Private Sub gvIncomingSMS_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
        ' Records the row under the right-click when the grid's context menu opens.
        incomingSMSRowHandle = e.HitInfo.RowHandle
    End Sub

    Private Sub repobtnCompleted_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles repobtnCompleted.ButtonClick, btnCompleted.ButtonClick
        ProcessIncomingSMS()

    End Sub


    ''' <summary>
    ''' A layout version change deletes the entire stored layout subtree in the current user's
    ''' registry, so saved arrangements are discarded. RegistryKey.DeleteSubKeyTree throws if the
    ''' key does not exist.
    ''' </summary>
    Private Sub DockManager1_LayoutUpgrade(sender As Object, e As DevExpress.Utils.LayoutUpgadeEventArgs) Handles DockManager1.LayoutUpgrade
        ' this triggers if the Layout version has changed.
        My.Computer.Registry.CurrentUser.DeleteSubKeyTree(regKeyAppointmentBookLayout)

    End Sub

#Region " Popup Menu (right clicked on Appt Canvas ) / Print options "

    Private Sub mnuItmEmailDailyApptList_Click(sender As Object, e As System.EventArgs) Handles mnuItmEmailDailyApptList.Click

        If IsNothing(_apptDayPrintSelectedDate) Then
            Exit Sub
        End If

        If _apptDayPrintPractitionerid = 0 Then
            Exit Sub
        End If

        Dim rpt As ApptBook_DailyReport
        ' Formatting the date as yyyy-MM-dd and converting it back to Date drops any time of day
        ' before the report gets it.
        rpt = New ApptBook_DailyReport(CType(Format(_apptDayPrintSelectedDate, "yyyy-MM-dd"), Date), _apptDayPrintPractitionerid, _apptDayPractitionerName, Me.SchedulerStorage1)
        ' A per-user layout file under UserFiles\UserID replaces the report's built-in layout when
        ' present. Otherwise the default layout is used.
        Dim layoutFile As String = Path.Combine(String.Format("{0}\{1}", My.MyApplication.LANNEVEL.UserFiles, My.MyApplication.UserID), "ApptBook_DailyReport.repx")
        If My.Computer.FileSystem.FileExists(layoutFile) = True Then
            rpt.LoadLayout(layoutFile)
        End If

        rpt.Parameters("AppointmentDate").Value = Format(_apptDayPrintSelectedDate, "yyyy-MM-dd")
        rpt.Parameters("PractitionerID").Value = _apptDayPrintPractitionerid
        rpt.Parameters("PractitionerName").Value = _apptDayPractitionerName

        ' The parameters must be assigned before CreateDocument, because the document is built
        ' from their current values.
        rpt.CreateDocument()

        ' The temp file name is stamped to the second, so two exports within the same second use
        ' the same path.
        Dim pdfPath As String =
            My.Computer.FileSystem.SpecialDirectories.Temp _
            + String.Format("\Appointments_{0}.pdf", Format(Now(), "yyyyMMddHHmmss"))
        rpt.ExportToPdf(pdfPath)

        Dim attachments As List(Of String) = New List(Of String)
        attachments.Add(pdfPath)

        Dim emailer As uEmail = New uEmail(My.MyApplication.LANNEVEL)

        ' The recipient list comes from the practitioner's user record and may be empty when no
        ' address is stored.
        emailer.SendEmailEx(GetPractitionerEmailAddress(),
                           "Appointments for " & Format(_apptDayPrintSelectedDate, "yyyy-MM-dd") & " attached" & vbNewLine &
                           "Generated: " & Date.Now.ToShortTimeString(),
                           uEmail.EmailMessageType.General,
                           attachments,
                           True,
                           False,
                           "Appointment List: " & Format(_apptDayPrintSelectedDate, "yyyy-MM-dd")
                           )

    End Sub

#End Region

#Region " Notification "

    ''' <summary>
    ''' Looks up the Users row whose UserID equals _apptDayPrintPractitionerid in a short-lived XPO
    ''' session and keeps it in Notification_Practitioner. Returns a list with zero or one address.
    ''' </summary>
    Private Function GetPractitionerEmailAddress() As List(Of String)

        Dim userEmailAddress As New List(Of String)

        Using s As Session = New Session(XpoDefault.DataLayer)
            Notification_Practitioner = s.FindObject(Of Users)(CriteriaOperator.Parse("[UserID] = ?", _apptDayPrintPractitionerid))
            If Not String.IsNullOrEmpty(Notification_Practitioner.UserEmailAddress) Then
                userEmailAddress.Add(Notification_Practitioner.UserEmailAddress)
            End If
        End Using

        Return userEmailAddress

    End Function

#End Region

#Region " Appointment Book View Behaviors "


    Private Sub schAppointments_DateNavigatorQueryActiveViewType(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.DateNavigatorQueryActiveViewTypeEventArgs) Handles schAppointments.DateNavigatorQueryActiveViewType
        ' Establishes what happens when the user clicks on the various dates in the scheduler's date navigator.
        If _activeView = SchedulerViewType.Timeline Then
            e.NewViewType = _activeView
        End If
    End Sub


#End Region

    Private Sub SetNetworkSaveLocation()

        Dim fbd As FolderBrowserDialog = New FolderBrowserDialog()

        With fbd
            .Description = "Please select or enter the Network location to store your Client documents..."
            ' RemoteDocumentPath changes only on OK. The dialog is disposed whichever button
            ' closes it.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' set the global property here.
                My.MyApplication.LANNEVEL.RemoteDocumentPath = .SelectedPath

            End If
        End With

        fbd.Dispose()

    End Sub

End Class
