' Shows client birthdays falling between two user-chosen dates in a grid, with print preview,
' Excel export and contact-detail export. The form implements the presenter's view interface: the
' presenter is handed the form in the constructor, date editors back the StartDate and EndDate
' properties, and data arrives through the write-only list properties that rebind the grid. Any
' change to either date editor, or the Update button, goes through dateChangedExtracted, which
' asks the presenter to refresh behind a wait dialog. Retrieval is skipped until the presenter
' exists, so designer initialisation cannot trigger a query.
Imports MPBF = vellaLix.MPBF
Imports MPPresenter = vellaLix.MPPresenter
Imports DevExpress.XtraEditors


Public Class ClientBirthdaysView
    Inherits DevExpress.XtraEditors.XtraForm
    Implements MPPresenter.IClientBirthdays

#Region " Public Properties "

#Region " Start Date "
    Public Property StartDate() As Date Implements MPPresenter.IClientBirthdays.StartDate
        Get
            ' The editor's EditValue is an Object and is converted implicitly to Date on return.
            Return Me.dteStart.EditValue
        End Get
        Set(ByVal Value As Date)
            Me.dteStart.EditValue = Value
        End Set
    End Property
#End Region

#Region " End Date "
    Public Property EndDate() As Date Implements MPPresenter.IClientBirthdays.EndDate
        Get
            Return Me.dteEnd.EditValue
        End Get
        Set(ByVal Value As Date)
            Me.dteEnd.EditValue = Value
        End Set
    End Property
#End Region

#Region " Practitioner List "
    Public WriteOnly Property PractitionerList() As MPBF.dpPractitionerListDataSet Implements MPPresenter.IClientBirthdays.PractitionerList
        Set(ByVal Value As MPBF.dpPractitionerListDataSet)
            ' Binds the practitioner data set to the users binding source. Only the setter exists,
            ' so the view cannot read the list back.
            UsersBindingSource.DataSource = Value
        End Set
    End Property
#End Region

#End Region

#Region " Private Variables "
    'Implements the Data Adapter for requesting data from the Data Access Layer
    Private ClientAdapter As MPBF.IdpClientBirthdaysDataAdapter = MPBF.DataAdapterFactory.GetdpClientBirthdaysDataAdapter()

    'Link our DataSet to the one created by the Data Access Layer
    Private ClientDataSet As New MPBF.dpClientBirthdaysDataSet

    'Presenter
    Private presenter As MPPresenter.ClientBirthdaysPresenter
#End Region

#Region " Constructors/Destructors "
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Runs before the presenter is created, while date events are still ignored.
        MainForm.GridShowFindPanelAndDisableFilters(gvClientBirthdays)

        ' Add any initialization after the InitializeComponent() call.
        presenter = New MPPresenter.ClientBirthdaysPresenter(Me)

        'Set the default dates.
        'The start date will be today's date and the end date will be a week later.
        '---
        dteStart.EditValue = Date.Today
        ' Both dates are set after the presenter exists, so each assignment raises
        ' EditValueChanged and refreshes the data. Opening the form therefore loads birthdays from
        ' today to seven days later, for example 1st to 8th of a month.
        dteEnd.EditValue = DateAdd(DateInterval.Day, 7, Date.Today)

    End Sub

#End Region

#Region " Methods "

#Region " Date Changed "
    ''' <summary>
    ''' Shared by both date editors, so editing either end of the range reruns the query straight
    ''' away.
    ''' </summary>
    Private Sub dateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dteStart.EditValueChanged, dteEnd.EditValueChanged
        Me.dateChangedExtracted()
    End Sub
#End Region

#Region " Client Birthdays List "
    Public WriteOnly Property CLientBirthdaysList() As MPBF.dpClientBirthdaysDataSet Implements MPPresenter.IClientBirthdays.CLientBirthdaysList
        Set(ByVal Value As MPBF.dpClientBirthdaysDataSet)
            ' Replaces the data source with each new result set, then reattaches the grid so it
            ' shows the latest rows.
            ClientBindingSource.DataSource = Value
            grdClientBirthdays.DataSource = ClientBindingSource
        End Set
    End Property
#End Region

#End Region

#Region " Control Events "

#Region " Print Preview "
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Margins are set on every click, before the document is built, so each preview uses the
        ' same layout. The top margin is left at its default.
        With Me.PrintableComponentLink1
            ' Specify links' margins.
            .Margins.Left = 10
            .Margins.Right = 10
            .Margins.Bottom = 10

            ' Specify the paper kind (A4, A5 etc.).
            .PaperKind = Drawing.Printing.PaperKind.A4

            ' Building the document raises CreateReportHeaderArea, so the header reflects the
            ' dates showing at the time of printing.
            .CreateDocument()
            .ShowRibbonPreview(Me.LookAndFeel)
        End With
    End Sub
#End Region

#Region " Print Preview - Report Header "
    Private Sub PrintableComponentLink1_CreateReportHeaderArea(ByVal sender As System.Object, ByVal e As DevExpress.XtraPrinting.CreateAreaEventArgs) Handles PrintableComponentLink1.CreateReportHeaderArea
        ' The dates are read from the editors, not from the loaded data, so a date changed after
        ' loading appears in the header.
        Dim ReportHeader As String = "Client Birthdays - " & CStr(dteStart.EditValue) & " to " & CStr(dteEnd.EditValue)
        e.Graph.StringFormat = New DevExpress.XtraPrinting.BrickStringFormat(Drawing.StringAlignment.Center)
        e.Graph.Font = New Font("Tahoma", 14, FontStyle.Bold)
        ' The header box spans the full printable width and is 50 units high, with the text
        ' centred inside it.
        Dim r As New RectangleF(0, 0, e.Graph.ClientPageSize.Width, 50)
        e.Graph.DrawString(ReportHeader, Color.Black, r, DevExpress.XtraPrinting.BorderSide.None)
    End Sub
#End Region

#Region " Close the form "
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
#End Region

#Region " Run report again "
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        dateChangedExtracted()
    End Sub

    ''' <summary>
    ''' The presenter check covers the date events raised during InitializeComponent, which fire
    ''' before the constructor assigns the presenter.
    ''' </summary>
    Private Sub dateChangedExtracted()
        'Call the procedure to retrieve the Clients Birthday's appointments between the two dates selected by the user.
        '---
        If presenter IsNot Nothing Then
            MainForm.ShowNewWaitDialog("Generating report...")
            Try
                presenter.GetClientBirthdays()
            Catch ex As Exception
                ' Errors are reported to the user and not rethrown, so a failed refresh leaves the
                ' grid showing whatever it held before.
                XtraMessageBox.Show(String.Format("Error retrieving Clients Birthday data.{0}{1}", ControlChars.CrLf, ex.Message), "Birthday View Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Placed in Finally so the wait dialog closes whether the call succeeds or fails.
                MainForm.HideNewWaitDialog()
            End Try
        End If

    End Sub
#End Region

#Region " Export to Excel "
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Dim dlgSave As New SaveFileDialog()
        With dlgSave
            .Title = "Save to location..."
            .AddExtension = True
            .DefaultExt = "xls"
            .FileName = "ClientBirthdays.xls"
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .Filter = "Excel files (*.xls)|*.xls"

            ' Exports only when the user confirms with a non-empty file name; cancelling writes
            ' nothing.
            If .ShowDialog() = Windows.Forms.DialogResult.OK AndAlso Not String.IsNullOrEmpty(.FileName) Then
                gvClientBirthdays.ExportToXls(.FileName)
            End If
        End With
    End Sub
#End Region

#Region " Export to Contact Details "
    Private Sub btnExportContactDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportContactDetails.Click
        ' An empty grid gives nothing to export, so the dialog is not opened.
        If gvClientBirthdays.RowCount = 0 Then Exit Sub
        ' Using disposes the modal form once it closes. The form receives the grid view itself, so
        ' it works on the rows as currently shown.
        Using frm As New ContactDetailExportForm(Me.gvClientBirthdays)
            frm.ShowDialog()
        End Using
    End Sub
#End Region

#Region " Show/Hide the Autofilter Row "
    Private Sub chkFilter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilter.CheckedChanged
        ' Keeps the auto-filter row in step with the check box on every toggle.
        gvClientBirthdays.OptionsView.ShowAutoFilterRow = chkFilter.Checked
    End Sub
#End Region

#End Region

End Class
