Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports vellaLix.MPPresenter

''' <summary>
''' The main window's services to the other screens: the wait dialog, the grids' Excel export and find
''' panel, the Google Calendar sync flag; the delegates its other threads call through, the end of a sync,
''' and the MYOB exports of the Reports group.
''' </summary>
Partial Public Class MainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements IMain, MPSync.ISyncView, MPGCal.IGCal

    Private Delegate Sub ReloadTemplates()
    Private Delegate Sub UpdateStatusBar(ByVal message As String)
    Private Delegate Sub UpdateSyncUIDelegate(ByVal SyncRequired As Boolean)

#Region " Wait dialog "

    ''' <summary>
    ''' The one wait dialog, shown from ShowNewWaitDialog until HideNewWaitDialog.
    ''' </summary>
    Private Shared _waitDialog As Form

    ''' <summary>
    ''' The window that had the keyboard when the wait dialog showed: it gets the keyboard back when the dialog goes.
    ''' </summary>
    Private Shared _waitDialogOwner As Form

    ''' <summary>
    ''' Shows the wait dialog with the caption of the work under way (a dialog already shown takes the new caption).
    ''' </summary>
    Public Shared Sub ShowNewWaitDialog(ByVal caption As String)
        If _waitDialog Is Nothing OrElse _waitDialog.IsDisposed Then
            _waitDialog = New Form With {.Text = "Please wait", .FormBorderStyle = FormBorderStyle.FixedToolWindow, .ControlBox = False, _
                                         .StartPosition = FormStartPosition.CenterScreen, .Size = New Size(340, 90), .ShowInTaskbar = False, .TopMost = True}
            _waitDialogOwner = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.ContainsFocus)
            _waitDialog.Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
            _waitDialog.Show()
        End If
        _waitDialog.Controls(0).Text = caption
        _waitDialog.Refresh()
    End Sub

    Public Shared Sub HideNewWaitDialog()
        If _waitDialog IsNot Nothing Then _waitDialog.Dispose()
        _waitDialog = Nothing
        If _waitDialogOwner IsNot Nothing AndAlso Not _waitDialogOwner.IsDisposed AndAlso _waitDialogOwner.Visible Then
            ' The control that had the keyboard in that window (say the search box being typed in) takes it again.
            Dim focused As Control = _waitDialogOwner
            Do While TypeOf focused Is ContainerControl AndAlso CType(focused, ContainerControl).ActiveControl IsNot Nothing
                focused = CType(focused, ContainerControl).ActiveControl
            Loop
            _waitDialogOwner.Activate()
            focused.Focus()
        End If
        _waitDialogOwner = Nothing
    End Sub

#End Region

#Region " Grids "

    ''' <summary>
    ''' Asks where to save the rows the view shows as an Excel file, offering the given name, and saves them there.
    ''' </summary>
    Public Shared Sub ExportReportToExcel(ByVal view As GridView, ByVal fileName As String, ByVal options As DevExpress.XtraPrinting.XlsxExportOptions)
        Using dlg As New SaveFileDialog With {.Title = "Export to Excel", .Filter = "Excel files (*.xlsx)|*.xlsx", .DefaultExt = "xlsx", .AddExtension = True, .FileName = fileName & ".xlsx"}
            If dlg.ShowDialog() = DialogResult.OK Then view.ExportToXlsx(dlg.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' The view's find panel always shown, in place of its auto-filter row.
    ''' </summary>
    Public Shared Sub GridShowFindPanelAndDisableFilters(ByVal view As GridView)
        view.OptionsFind.AlwaysVisible = True
        view.OptionsView.ShowAutoFilterRow = False
    End Sub

    ''' <summary>
    ''' Each grid view of the grid the same way.
    ''' </summary>
    Public Shared Sub GridShowFindPanelAndDisableFilters(ByVal grid As DevExpress.XtraGrid.GridControl)
        For Each view As GridView In grid.ViewCollection.OfType(Of GridView)()
            GridShowFindPanelAndDisableFilters(view)
        Next
    End Sub

#End Region

#Region " Google Calendar and sync "

    ''' <summary>
    ''' Set while a Google Calendar upload runs, so that the appointment book starts no second one.
    ''' </summary>
    Public Sub SetGoogleSyncInProgress(ByVal inProgress As Boolean) Implements MPGCal.IGCal.SetGoogleSyncInProgress
        _googleSyncInProgress = inProgress
    End Sub

    Public Function GetGoogleSyncInProgress() As Boolean
        Return _googleSyncInProgress
    End Function

    ''' <summary>
    ''' A sync has ended (called on the sync's thread): the status bar shows the time of this sync.
    ''' </summary>
    Private Sub SyncCompleted() Implements MPSync.ISyncView.SyncCompleted
        Invoke(New MethodInvoker(AddressOf LastSynch))
    End Sub

#End Region

#Region " MYOB exports "

    ''' <summary>
    ''' The MYOB import files: customers and items, and the item sales and payments of the dates asked for,
    ''' written as tab-separated text to a folder the user picks.
    ''' </summary>
    Private Sub GetMYOBExports()
        Dim startDate As String = InputBox("Start date (dd-MM-yyyy)", "MYOB Exports")
        Dim endDate As String = InputBox("End date (dd-MM-yyyy)", "MYOB Exports")
        If Not IsDate(startDate) OrElse Not IsDate(endDate) Then
            XtraMessageBox.Show("No valid dates entered", "MYOB Exports", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Using dlg As New FolderBrowserDialog With {.Description = "Save the MYOB export files to..."}
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            ShowNewWaitDialog("Exporting to MYOB...")
            Try
                MYOB.DateFormat = My.Application.LANNEVEL.MYOBExportDateFormat
                MYOB.ExportCustomers(Path.Combine(dlg.SelectedPath, "Customers.txt"), MYOB.GetCustomers().DefaultView)
                MYOB.ExportItems(Path.Combine(dlg.SelectedPath, "Items.txt"), MYOB.GetItems().DefaultView)
                MYOB.ExportItemSales(Path.Combine(dlg.SelectedPath, "ItemSales.txt"), MYOB.GetItemSales(CDate(startDate), CDate(endDate)).DefaultView)
                MYOB.ExportPayments(Path.Combine(dlg.SelectedPath, "Payments.txt"), _
                                    MYOB.GetPayments(MPBF.DataReaderFactory.GetInvoicesDataAdapter.GetMYOBDepositAccNo, CDate(startDate), CDate(endDate)).DefaultView)
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, "Error exporting to MYOB", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                HideNewWaitDialog()
            End Try
        End Using
    End Sub

#End Region

End Class
