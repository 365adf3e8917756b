' Shows incoming SMS messages for a chosen date range in a grid, and lets the user print, export
' to Excel, save the grid layout and toggle a filter row. The form implements IIncomingSMSReport
' and hands itself to a presenter built in the constructor. That interface exposes the range
' through StartDate and EndDate, and the data arrives through the write-only SMSList and
' ClientList properties. Loading happens once at startup with a default range and again on each Go
' click after validation. Printing wraps the grid in a PrintableComponentLink whose header and
' footer are drawn by the two handlers wired in GetLink.
Imports vellaLix.MPPresenter
Imports DevExpress.Xpo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors

Public Class IncomingSMSReport
    Implements IIncomingSMSReport
    ''' <summary>
    ''' Created only outside design mode, so handlers that call it assume the form is running.
    ''' </summary>
    Private presenter As IncomingSMSReportPresenter
    Private UpdateRequired As Boolean
    ''' <summary>
    ''' Last data view pushed in through SMSList; the grid is bound directly to it.
    ''' </summary>
    Private _smsList As XPDataView


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        MainForm.GridShowFindPanelAndDisableFilters(Me.gvIncomingSMS)

        If Not Me.DesignMode Then
            ' The client lookup stores ClientGUID and displays ClientFirstLastName, with "No
            ' Client Selected" as the empty prompt.
            InitLookUpEdit(repoClientLUE, "ClientFirstLastName", "ClientGUID", "No Client Selected")
            presenter = New IncomingSMSReportPresenter(Me)
            ' The default range covers the last 30 days up to today, and it is set before
            ' GetSMSList so StartDate and EndDate already hold it when the list is requested.
            dteFrom.DateTime = DateAdd(DateInterval.Day, -30, Date.Today)
            dteTo.DateTime = Date.Today
            presenter.GetSMSList()
        End If

    End Sub

#Region " Form Setup "
    ''' <summary>
    ''' NullText becomes "(Select)" only when nullText is empty. Any other value becomes the editor's
    ''' NullText.
    ''' </summary>
    Private Sub InitLookUpEdit(ByVal lookUpEditor As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit, ByVal displayMember As String, ByVal valueMember As String, ByVal nullText As String)
        With lookUpEditor
            .DisplayMember = displayMember
            .ValueMember = valueMember
            ' HideTextEditor stops typing in the lookup, so a value can only be picked from the
            ' drop-down.
            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            .ShowHeader = False
            .ShowFooter = False
            .DropDownRows = 7
            ' Together with the prompt setting below, a cleared value shows the null text instead
            ' of a blank cell.
            .AllowNullInput = DevExpress.Utils.DefaultBoolean.True
            .NullText = If(nullText.Equals(String.Empty), "(Select)", nullText)
            .NullValuePromptShowForEmptyValue = True
        End With
    End Sub
#End Region

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click

        ' A failed check has already shown its warning, so the grid keeps its current rows.
        If Not ValidateInputs() Then Exit Sub
        presenter.GetSMSList()
        ' Resizes columns to fit the newly loaded content.
        Me.gvIncomingSMS.BestFitColumns()

    End Sub

    ''' <summary>
    ''' Private, so it is reachable only through IIncomingSMSReport; the setter writes into the
    ''' editor so a range set through the interface shows on screen.
    ''' </summary>
    Private Property StartDate As Date Implements MPPresenter.IIncomingSMSReport.StartDate
        Get
            Return Me.dteFrom.DateTime
        End Get
        Set(value As Date)
            Me.dteFrom.DateTime = value
        End Set
    End Property

    Private Property EndDate As Date Implements MPPresenter.IIncomingSMSReport.EndDate
        Get
            Return Me.dteTo.DateTime
        End Get
        Set(value As Date)
            Me.dteTo.DateTime = value
        End Set
    End Property

    ''' <summary>
    ''' Checks the 'To' date, then the 'From' date, then their order, and stops at the first failure
    ''' with a single warning. An empty date editor yields Nothing, which is Date.MinValue.
    ''' </summary>
    Private Function ValidateInputs() As Boolean

        If Me.EndDate = Nothing OrElse Me.EndDate = Nothing Then
            XtraMessageBox.Show(
                "'To' date is not defined",
                "Invalid Date Selected.",
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning)
            Return False
        End If


        If Me.StartDate = Nothing OrElse Me.StartDate = Nothing Then
            XtraMessageBox.Show(
                "'From' date is not defined",
                "Invalid Date Selected.",
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning)
            Return False
        End If

        ' Equal dates pass: From = To = the same day gives EndDate < StartDate = False, so a
        ' one-day range is allowed.
        If Me.EndDate < Me.StartDate Then
            XtraMessageBox.Show(
                "'From' date must be prior to the 'To' date",
                "Invalid Date Selected.",
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning)
            Return False
        End If

        Return True
    End Function

    Private Sub IncomingSMSReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

#Region " Link Creation "

    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click
        ' When printing is unavailable the user gets a warning instead of a preview.
        If Me.grdIncomingSMS.IsPrintingAvailable Then
            Dim link As PrintableComponentLink = GetLink()
            link.ShowRibbonPreview(Me.LookAndFeel)
        Else
            XtraMessageBox.Show(
                "Printing subsystem not available: Do you have a printer installed?",
                "Printing Error",
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning)

        End If


    End Sub

    ''' <summary>
    ''' Builds a fresh PrintingSystem on every call, A4 landscape with 25-unit margins on each side.
    ''' </summary>
    Private Function GetLink() As PrintableComponentLink
        'Wrap GridControl into a link
        Dim printingSystem As New PrintingSystem
        Dim printableComponentLink1 As New PrintableComponentLink(printingSystem)
        printableComponentLink1.Component = Me.grdIncomingSMS

        'Configure and generate PrintingSystem content
        AddHandler printableComponentLink1.CreateReportHeaderArea, AddressOf PrintableComponentLink1_CreateReportHeaderArea
        AddHandler printableComponentLink1.CreateMarginalFooterArea, AddressOf PrintableComponentLink1_CreateMarginalFooterArea

        With printableComponentLink1
            .PaperKind = System.Drawing.Printing.PaperKind.A4
            With .Margins
                .Left = 25
                .Right = 25
                .Top = 25
                .Bottom = 25
            End With
            .Landscape = True
            .CreateDocument()
        End With
        Return printableComponentLink1
    End Function

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If Me.grdIncomingSMS.IsPrintingAvailable Then
            Dim printLink As PrintableComponentLink = GetLink()
            printLink.PrintDlg()
            ' The print dialog has closed by now, so the generated document is released.
            printLink.PrintingSystem.Dispose()
        Else
            XtraMessageBox.Show(
                "Printing subsystem not available: Do you have a printer installed?",
                "Printing Error",
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub PrintableComponentLink1_CreateReportHeaderArea(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.CreateAreaEventArgs)
        ' The title reads the editor dates at print time, so it shows whatever range is in the
        ' editors, even if Go was not clicked after changing them.
        Dim reportHeader As String = "Incoming SMS Report - " & _
            Me.dteFrom.DateTime.Date.ToShortDateString & _
            " - " & _
            Me.dteTo.DateTime.Date.ToShortDateString

        e.Graph.StringFormat = New BrickStringFormat(StringAlignment.Center)
        e.Graph.Font = New Font("Tahoma", 12, FontStyle.Bold)
        ' Spans the full printable width and is 50 units tall, so the centred title sits across
        ' the top of the report.
        Dim r As RectangleF = New RectangleF(0, 0, e.Graph.ClientPageSize.Width, 50)
        e.Graph.DrawString(reportHeader, Color.Black, r, BorderSide.None)

    End Sub

    Private Sub PrintableComponentLink1_CreateMarginalFooterArea(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.CreateAreaEventArgs)

        Dim pageInfoBrick As PageInfoBrick
        Dim footerText As String = "Page {0} of {1}"

        e.Graph.Font = e.Graph.DefaultFont
        e.Graph.BackColor = Color.Transparent
        ' Zero width combined with AutoWidth lets each brick grow to fit its text.
        Dim rectf As RectangleF = New RectangleF(0, 0, 0, e.Graph.Font.Height)
        ' NumberOfTotal fills {0} with the current page and {1} with the page count, for example
        ' "Page 2 of 5", aligned to the right.
        pageInfoBrick = e.Graph.DrawPageInfo(PageInfo.NumberOfTotal, footerText, Color.Black, rectf, BorderSide.None)
        pageInfoBrick.Alignment = BrickAlignment.Far
        pageInfoBrick.AutoWidth = True

        ' The print date and time go on the left of the same footer line, using the default format
        ' because the format string is empty.
        pageInfoBrick = e.Graph.DrawPageInfo(PageInfo.DateTime, "", Color.Black, rectf, BorderSide.None)
        pageInfoBrick.Alignment = BrickAlignment.Near
        pageInfoBrick.AutoWidth = True

    End Sub

#End Region

    Private Sub gvIncomingSMS_CustomDrawEmptyForeground(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles gvIncomingSMS.CustomDrawEmptyForeground

        Dim emptyMsg As String = "No data available for the selected timeframe"


        Dim gv As GridView = CType(sender, GridView)
        ' RowCount counts visible rows, so the message also appears when a filter hides every row.
        If gv.RowCount > 0 Then Exit Sub
        Dim view As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo = CType(gv.GetViewInfo, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo)
        Dim sampleFont As New Font("Tahoma", 8, FontStyle.Regular)

        'Use EmptyRows rectangle
        Dim emptyAreaRectangle As Rectangle = view.ViewRects.EmptyRows

        'Draw empty area message
        e.Graphics.DrawString(emptyMsg, sampleFont, Brushes.Black, emptyAreaRectangle)
        ' A new font is created on every paint, so it is disposed here.
        sampleFont.Dispose()

    End Sub


    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        ' The file name carries both range dates as yyyyMMdd stamps, joined by underscores.
        MainForm.ExportReportToExcel(CType(Me.grdIncomingSMS.DefaultView, GridView), "ExpensesMasterReport_" & Format(Me.dteFrom.DateTime, "yyyyMMdd") & "_" & Format(Me.dteTo.DateTime, "yyyyMMdd"), Nothing)
    End Sub

    Public WriteOnly Property SMSList As DevExpress.Xpo.XPDataView Implements IIncomingSMSReport.SMSList
        Set(value As DevExpress.Xpo.XPDataView)
            ' Passing Nothing clears the grid, and DataMember is reset so the grid binds to the
            ' view itself rather than a sub-list.
            _smsList = value
            If value IsNot Nothing Then
                Me.grdIncomingSMS.DataSource = _smsList
            Else
                Me.grdIncomingSMS.DataSource = Nothing
            End If
            Me.grdIncomingSMS.DataMember = ""
        End Set
    End Property


    Private Sub btnSaveLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveLayout.Click
        Dim saveDialog As New SaveFileDialog
        With saveDialog
            .Title = "Save to location..."
            .AddExtension = True
            .DefaultExt = "xml"
            .FileName = "ExpensesSummary.xml"
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .Filter = "XML Layout files (*.xml)|*.xml"

            ' Show the dialog and get result.
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso
                Not String.IsNullOrEmpty(.FileName) Then
                Me.gvIncomingSMS.SaveLayoutToXml(.FileName)
            End If
        End With
    End Sub

    Private Sub LayoutControl1_LayoutUpgrade(sender As Object, e As DevExpress.Utils.LayoutUpgadeEventArgs) Handles LayoutControl1.LayoutUpgrade
        UpdateRequired = True
    End Sub

    Private Sub repoReplyToMesage_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repoReplyToMesage.ButtonClick
        ' With no focused row the cell value is Nothing, which ShowOriginalMessage ignores.
        ShowOriginalMessage(Me.gvIncomingSMS.GetFocusedRowCellValue(colSMSSessionID))
    End Sub

    Private Sub ShowOriginalMessage(ByVal smsSessionID As Object)
        If IsNothing(smsSessionID) Then Exit Sub
        XtraMessageBox.Show("Not Implemented")
    End Sub

    Public WriteOnly Property ClientList As XPView Implements IIncomingSMSReport.ClientList
        Set(value As XPView)
            ' Supplies the rows that the client lookup column uses to turn ClientGUID values into
            ' names.
            Me.repoClientLUE.DataSource = value
        End Set
    End Property

    Private Sub chkFilter_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilter.CheckedChanged
        ' The checkbox directly shows or hides the grid's auto filter row.
        Me.gvIncomingSMS.OptionsView.ShowAutoFilterRow = Me.chkFilter.Checked
    End Sub
End Class
