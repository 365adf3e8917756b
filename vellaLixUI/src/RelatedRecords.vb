' Shows, in a grid, the records linked to one maintenance record, identified by either a Guid or
' an integer ID, with Excel export and a printable preview. Each constructor stores the table, ID
' and flag, sets the caption, and then creates the presenter, handing it this form through the
' IRelatedRecords properties. Assigning RelatedRecords binds the grid, turns client GUID columns
' into a name lookup and hides columns by table. ClientList supplies that lookup's rows. The
' export and print handlers work on the grid as it is then shown.
#Region " Imports "
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.Xpo
Imports vellaLix.MPPresenter
Imports vellaLix.MPPresenter.ApplicationEnums
Imports DevExpress.XtraEditors.Repository
#End Region

Public Class RelatedRecords
    Implements MPPresenter.IRelatedRecords

#Region " Class Level Variables "
    ''' <summary>
    ''' Created only at the end of each constructor, so it receives a form whose ID, table and flag
    ''' are already set.
    ''' </summary>
    Dim presenter As MPPresenter.RelatedRecordsPresenter
    Private _relatedRecordsXPO As XPCollection
    Private _relatedRecords As DataTable
    ''' <summary>
    ''' Each constructor fills only one of these two IDs, and the other keeps its default
    ''' (Guid.Empty or 0).
    ''' </summary>
    Private _recordID As Guid
    Private _intRecordID As Integer
    Private _tableToProcess As MPPresenter.ApplicationEnums.MaintenanceTables
    ''' <summary>
    ''' Only consulted for Appointment_Types, where it chooses between two column layouts in the
    ''' RelatedRecords setter.
    ''' </summary>
    Public Property SecondTableToCheck As Boolean Implements MPPresenter.IRelatedRecords.SecondTableToCheck
#End Region

#Region " Constructors "
    ''' <summary>
    ''' Used when the record key is a Guid; the integer overload below differs only in which ID
    ''' field it fills.
    ''' </summary>
    Public Sub New(ByVal TableName As MPPresenter.ApplicationEnums.MaintenanceTables, lRecordID As Guid, RecordName As String, Optional SecondTableToCheck As Boolean = False)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        _recordID = lRecordID
        _tableToProcess = TableName
        Me.SecondTableToCheck = SecondTableToCheck

        ' For example, table Item with record name "Widget" gives "Related Records - Item -
        ' Widget", and the same text becomes the printed report header.
        Text = String.Format("Related Records - {0} - {1}", TableName.ToString, RecordName)
        Me.Icon = My.Resources.Resources.mp16

        ' Kept after the field assignments so the values are in place if the presenter reads them
        ' while being built.
        presenter = New MPPresenter.RelatedRecordsPresenter(Me)

    End Sub

    Public Sub New(ByVal TableName As MPPresenter.ApplicationEnums.MaintenanceTables, lRecordID As Integer, RecordName As String, Optional SecondTableToCheck As Boolean = False)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        _intRecordID = lRecordID
        _tableToProcess = TableName
        Me.SecondTableToCheck = SecondTableToCheck

        Text = String.Format("Related Records - {0} - {1}", TableName.ToString, RecordName)
        Me.Icon = My.Resources.Resources.mp16

        presenter = New MPPresenter.RelatedRecordsPresenter(Me)

    End Sub
#End Region

#Region " Form Controls & Events "
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

#Region " Interface "

#Region " Public Properties "
    Public Property RelatedRecordsXPO As DevExpress.Xpo.XPCollection Implements MPPresenter.IRelatedRecords.RelatedRecordsXPO
        Get
            Return _relatedRecordsXPO
        End Get
        Set(ByVal Value As DevExpress.Xpo.XPCollection)
            _relatedRecordsXPO = Value
        End Set
    End Property

    Public Property RelatedRecords() As DataTable Implements vellaLix.MPPresenter.IRelatedRecords.RelatedRecords
        Get
            Return _relatedRecords
        End Get
        Set(ByVal Value As DataTable)
            ' Clearing DataMember first makes the grid bind to the table itself rather than to a
            ' member name left from an earlier source.
            grdRelatedRecords.DataMember = ""
            grdRelatedRecords.DataSource = Value
            _relatedRecords = Value
            ' Runs over the columns present after binding: every column ending in "GUID" is hidden
            ' except ClientGUID, which, like a column named "Client", is shown through the
            ' ddClient lookup as the client's name and made read-only.
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In Me.gvRelatedRecords.Columns
                If col.FieldName.EndsWith("GUID") Then
                    If col.FieldName = "ClientGUID" Then
                        col.ColumnEdit = Me.ddClient
                        Me.ddClient.ValueMember = "ClientGUID"
                        Me.ddClient.DisplayMember = "ClientFirstLastName"
                        col.OptionsColumn.AllowEdit = False
                        col.OptionsColumn.ReadOnly = True
                        col.Caption = "Client"
                    Else
                        col.Visible = False
                    End If
                End If
                If col.FieldName = "Client" Then
                    col.ColumnEdit = Me.ddClient
                    Me.ddClient.ValueMember = "ClientGUID"
                    Me.ddClient.DisplayMember = "ClientFirstLastName"
                    col.OptionsColumn.AllowEdit = False
                    col.OptionsColumn.ReadOnly = True
                    col.Caption = "Client"
                End If
            Next

            ' These cases only hide further columns and never unhide any, so a GUID column hidden
            ' above stays hidden; a table not listed here keeps every non-GUID column visible. For
            ' Accounts, for instance, just ClientGUID and AppointmentDate remain.
            Select Case TableToProcess
                Case MaintenanceTables.Appointment, _
                    MaintenanceTables.Correspondence, _
                    MaintenanceTables.GeneralLedger, _
                    MaintenanceTables.MedicalTests, MaintenanceTables.ParkedDebits, _
                    MaintenanceTables.Referrer, MaintenanceTables.TaxInvoice, _
                    MaintenanceTables.MedicalCertificate
                    For Each col As DevExpress.XtraGrid.Columns.GridColumn In Me.gvRelatedRecords.Columns
                        If col.FieldName <> "ClientGUID" Then col.Visible = False
                    Next

                Case MaintenanceTables.Accounts
                    For Each col As DevExpress.XtraGrid.Columns.GridColumn In Me.gvRelatedRecords.Columns
                        If col.FieldName <> "ClientGUID" AndAlso col.FieldName <> "AppointmentDate" Then col.Visible = False
                    Next
                Case MaintenanceTables.Appointment_Types
                    ' False keeps GLID, captioned "Payment ID", beside the client; True leaves
                    ' only the client column.
                    Select Case SecondTableToCheck
                        Case False
                            For Each col As DevExpress.XtraGrid.Columns.GridColumn In Me.gvRelatedRecords.Columns
                                If col.FieldName <> "ClientGUID" AndAlso col.FieldName <> "GLID" Then col.Visible = False
                                If col.FieldName = "GLID" Then col.Caption = "Payment ID"
                            Next

                        Case True
                            For Each col As DevExpress.XtraGrid.Columns.GridColumn In Me.gvRelatedRecords.Columns
                                If col.FieldName <> "ClientGUID" Then col.Visible = False
                            Next

                    End Select
                Case MaintenanceTables.BulkBilling
                    For Each col As DevExpress.XtraGrid.Columns.GridColumn In Me.gvRelatedRecords.Columns
                        If col.FieldName <> "ClientGUID" AndAlso col.FieldName <> "GLID" Then col.Visible = False
                        ' Same two columns as the first Appointment_Types layout, but GLID is
                        ' labelled "Invoice ID" here.
                        If col.FieldName = "GLID" Then col.Caption = "Invoice ID"
                    Next
                Case MaintenanceTables.Item
                    For Each col As DevExpress.XtraGrid.Columns.GridColumn In Me.gvRelatedRecords.Columns
                        If col.FieldName <> "ItemDescription" AndAlso col.FieldName <> "ItemCode" Then col.Visible = False
                    Next
                Case MaintenanceTables.ReferrerGroup
                    For Each col As DevExpress.XtraGrid.Columns.GridColumn In Me.gvRelatedRecords.Columns
                        If col.FieldName <> "ReferrerFullName" AndAlso col.FieldName <> "ReferrerOrganisation" Then col.Visible = False
                    Next
                ' Keeps only the "Client" column, which the first loop already set to show names
                ' through the lookup.
                Case MaintenanceTables.Subscribers
                    For Each col As DevExpress.XtraGrid.Columns.GridColumn In Me.gvRelatedRecords.Columns
                        If col.FieldName <> "Client" Then col.Visible = False
                    Next
            End Select
            ' Done last, so widths are sized for just the columns left visible.
            Me.gvRelatedRecords.BestFitColumns()
        End Set
    End Property


    Public Property RecordID() As System.Guid Implements MPPresenter.IRelatedRecords.RecordID
        Get
            Return _recordID
        End Get
        Set(ByVal Value As System.Guid)
            _recordID = Value
        End Set
    End Property

    Public Property IntRecordID() As System.Int32 Implements MPPresenter.IRelatedRecords.IntRecordID
        Get
            Return _intRecordID
        End Get
        Set(ByVal Value As System.Int32)
            _intRecordID = Value
        End Set
    End Property

    Public Property TableToProcess() As MaintenanceTables Implements MPPresenter.IRelatedRecords.TableToProcess
        Get
            Return _tableToProcess
        End Get
        Set(ByVal Value As MaintenanceTables)
            _tableToProcess = Value
        End Set
    End Property


#End Region

#End Region

    ''' <summary>
    ''' Writes the grid view to a user-chosen .xls file, starting in My Documents.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Dim fileDialog As New SaveFileDialog()
        With fileDialog
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .FileName = ""
            .Filter = "Excel files (*.xls)|*.xls"
            .Title = "Please choose a location for your export..."
            .SupportMultiDottedExtensions = False
            .ShowHelp = False
            ' Exports only when the user confirms the dialog and a file name was actually chosen;
            ' cancelling does nothing.
            If (.ShowDialog() = DialogResult.OK And .FileName <> "") Then
                Me.gvRelatedRecords.ExportToXls(.FileName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows a ribbon preview of the grid when printing is available, otherwise tells the user to
    ''' check the printer.
    ''' </summary>
    Private Sub btnPrintPreview_Click(sender As System.Object, _
    e As System.EventArgs) Handles btnPrintPreview.Click

        ' Check whether the GridControl can be printed.
        If Me.grdRelatedRecords.IsPrintingAvailable Then
            ' Invoke the Ribbon Print Preview form 
            ' to preview and print the GridControl.
            Dim linkToPrint As PrintableComponentLink = GetLink()
            linkToPrint.ShowRibbonPreview(Me.LookAndFeel)
        Else
            XtraMessageBox.Show("Unable to print list - Please check that a printer is installed and turned on", _
                "Printing Unavailable", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Builds a fresh printing system and link on every call, hooks the header and footer handlers,
    ''' and sets A4 portrait with 25 on each margin. CreateDocument runs before returning so the
    ''' preview opens with pages already generated.
    ''' </summary>
    Private Function GetLink() As PrintableComponentLink
        Dim printingSystem1 As New PrintingSystem()
        Dim printableComponentLink1 As New PrintableComponentLink(printingSystem1)
        printableComponentLink1.Component = Me.grdRelatedRecords
        AddHandler printableComponentLink1.CreateReportHeaderArea, AddressOf PrintableComponentLink1_CreateReportHeaderArea
        AddHandler printableComponentLink1.CreateMarginalFooterArea, AddressOf PrintableComponentLink1_CreateMarginalFooterArea
        ' Specify the paper format
        printableComponentLink1.PaperKind = System.Drawing.Printing.PaperKind.A4
        ' Specify margins
        With printableComponentLink1.Margins
            .Left = 25
            .Right = 25
            .Top = 25
            .Bottom = 25
        End With
        ' Specify page orientation
        printableComponentLink1.Landscape = False
        ' Generate the Printing Document.
        ' This method should be called prior to showing a Print Preview of the 
        ' ComponentPrintingLink.
        printableComponentLink1.CreateDocument()
        Return printableComponentLink1
    End Function

    ''' <summary>
    ''' Write-only: sets the rows the client lookup draws names from, while the RelatedRecords
    ''' setter sets its ClientGUID value and ClientFirstLastName display fields, so both are needed
    ''' before names appear. A Nothing value fails on reading value.Client.
    ''' </summary>
    Public WriteOnly Property ClientList() As MPBF.dpClientListDataSet Implements MPPresenter.IRelatedRecords.ClientList
        Set(ByVal value As MPBF.dpClientListDataSet)
            Me.ddClient.DataSource = value.Client
        End Set
    End Property

    ''' <summary>
    ''' Prints the form caption centred in bold 12-point Tahoma, in a 50-unit band spanning the
    ''' page's printable width.
    ''' </summary>
    Private Sub PrintableComponentLink1_CreateReportHeaderArea(ByVal sender As Object, ByVal e As CreateAreaEventArgs)
        Dim headerText As String = Me.Text
        e.Graph.StringFormat = New BrickStringFormat(StringAlignment.Center)

        e.Graph.Font = New Font("Tahoma", 12, FontStyle.Bold)
        Dim r As RectangleF = New RectangleF(0, 0, e.Graph.ClientPageSize.Width, 50)
        e.Graph.DrawString(headerText, Color.Black, r, BorderSide.None)
    End Sub

    Private Sub PrintableComponentLink1_CreateMarginalFooterArea(sender As Object, e As CreateAreaEventArgs)
        Dim pi As PageInfoBrick
        Dim footerText As String = "Page {0} of {1}"
        e.Graph.Font = e.Graph.DefaultFont
        e.Graph.BackColor = Color.Transparent
        Dim rect As RectangleF = New RectangleF(0, 0, 0, e.Graph.Font.Height)
        ' With the format "Page {0} of {1}", page 3 of 7 prints as "Page 3 of 7"; the zero-width
        ' rectangle plus AutoWidth lets the brick size itself to its text, and Far alignment puts
        ' it at the right.
        pi = e.Graph.DrawPageInfo(PageInfo.NumberOfTotal, footerText, Color.Black, rect, DevExpress.XtraPrinting.BorderSide.None)
        pi.Alignment = BrickAlignment.Far
        pi.AutoWidth = True

        ' Reuses the same rectangle for the print date and time, aligned Near so it sits at the
        ' left of the same footer line.
        pi = e.Graph.DrawPageInfo(PageInfo.DateTime, "", Color.Black, rect, DevExpress.XtraPrinting.BorderSide.None)
        pi.Alignment = BrickAlignment.Near
        pi.AutoWidth = True
    End Sub
End Class
