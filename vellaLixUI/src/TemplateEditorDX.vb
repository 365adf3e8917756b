' Letter-template editor built on a DevExpress RichEditControl that opens as an MDI child of
' MainForm and mail-merges client data into the open letter. Each constructor overload chains to
' the parameterless one, which sets up the page, ribbon, spell checking and command factory, then
' calls InitialiseEditorControl to build the presenter. If another editor is already open, the new
' one reuses that editor's data sources; otherwise a fresh presenter fills them. The overloads
' then load a template and preselect a client and an appointment. MergeDoc replaces "(Field)"
' placeholders with the first row of each client-related table and returns a PrintDocument sized
' to the first section.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports System.IO
Imports vellaLix.Data
Imports VellaLixCommon
Imports DevExpress.Utils.Menu
Imports DevExpress.Xpo
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraPrinting.Preview
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraRichEdit.Import.Doc
Imports DevExpress.XtraRichEdit.Import.Html
Imports DevExpress.XtraRichEdit.Menu
Imports DevExpress.XtraRichEdit.Services
Imports DevExpress.XtraRichEdit.UI
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Localization
Imports DevExpress.XtraTreeList.Nodes
Imports vellaLix.MPPresenter
Imports System.Drawing

Partial Public Class TemplateEditorDX
    Inherits DevExpress.XtraEditors.XtraForm
    Implements ITemplateEditorTX

#Region "  Windows Form Designer generated code  "

    Friend WithEvents bbiSaveAsTemplate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStartMerge As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLabelWizard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiListSelection As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciCheckAsTyped As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ProtectDocumentItem1 As DevExpress.XtraRichEdit.UI.ProtectDocumentItem
    Friend WithEvents ChangeRangeEditingPermissionsItem1 As DevExpress.XtraRichEdit.UI.ChangeRangeEditingPermissionsItem
    Friend WithEvents UnprotectDocumentItem1 As DevExpress.XtraRichEdit.UI.UnprotectDocumentItem
    Friend WithEvents SpellChecker1 As DevExpress.XtraSpellChecker.SpellChecker
    Friend WithEvents beiLabelTemplates As DevExpress.XtraBars.BarEditItem
    Friend WithEvents repoLabelTemplates As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents bar As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents rpgWizard As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonGroup10 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgStep2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgStep3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ceShowLabelBorders As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents bciShowTheBorders As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents ChangeSectionPageOrientationItem1 As DevExpress.XtraRichEdit.UI.ChangeSectionPageOrientationItem
    Friend WithEvents ChangeSectionPaperKindItem1 As DevExpress.XtraRichEdit.UI.ChangeSectionPaperKindItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PageLayoutRibbonPage1 As DevExpress.XtraRichEdit.UI.PageLayoutRibbonPage
    Friend WithEvents PageSetupRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.PageSetupRibbonPageGroup
    Friend WithEvents PageBackgroundRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.PageBackgroundRibbonPageGroup
    Friend WithEvents SetPortraitPageOrientationItem2 As DevExpress.XtraRichEdit.UI.SetPortraitPageOrientationItem
    Friend WithEvents SetLandscapePageOrientationItem2 As DevExpress.XtraRichEdit.UI.SetLandscapePageOrientationItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnSaveToClientRecord As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSaveToComputer As DevExpress.XtraBars.BarButtonItem

#End Region

    Private selectedTemplatePath As String = String.Empty
    Private firstRow As Integer = 1
    Private firstCol As Integer = 1
    Public FirstPrint As Boolean
    ''' <summary>
    ''' These three helper forms are created with every editor instance, whether or not the label
    ''' features are used.
    ''' </summary>
    Private frmLabelSetup As New LabelSetupForm
    Private frmInsertLabelClientList As New InsertLabelSelectionList
    Private frmLabelInitialize As New InitLabelMerge
    Public AlreadySaved As Boolean = False

    ''' <summary>
    ''' InitialiseEditorControl reads another open editor's data sources through this property, via
    ''' its presenter's EditorView.
    ''' </summary>
    Public Property EditorPresenter() As MPPresenter.TemplateEditorDXPresenter
        Get
            Return presenter
        End Get
        Set(ByVal value As MPPresenter.TemplateEditorDXPresenter)
            presenter = value
        End Set
    End Property
    Private p As System.Drawing.Point = System.Drawing.Point.Empty
    ''' <summary>
    ''' Field initialisers run before the constructor body, so the dictionary location is read once,
    ''' when the editor is created.
    ''' </summary>
    Private SpellCheckerOptionsFile As String = IO.Path.Combine(My.MyApplication.LANNEVEL.DictionaryLocation, "SpellCheckOptions.xml")
    Private searchString As String = String.Empty
    ''' <summary>
    ''' Search state starts as forward with no search options.
    ''' </summary>
    Private direction As DevExpress.XtraRichEdit.API.Native.SearchDirection = DevExpress.XtraRichEdit.API.Native.SearchDirection.Forward
    Private options As DevExpress.XtraRichEdit.API.Native.SearchOptions = DevExpress.XtraRichEdit.API.Native.SearchOptions.None
    Private labelMergingStarted As Boolean = False
    Private pGeBeforeLabelPromotion As System.Drawing.Printing.PrintController

    Private TemplateLoaded As Boolean = False
    Public AllowChange As Boolean = False
    Private richEditGraphics As System.Drawing.Graphics = Nothing
    Private customDragDropTarget As Boolean = False


    ''' <summary>
    ''' Each editor gets its own UnitOfWork over XpoDefault.DataLayer unless a caller assigns
    ''' another through Session.
    ''' </summary>
    Private _session As DevExpress.Xpo.UnitOfWork = New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
    Public Property Session() As DevExpress.Xpo.UnitOfWork
        Get
            Return _session
        End Get
        Set(ByVal value As DevExpress.Xpo.UnitOfWork)
            _session = value
        End Set
    End Property
    ''' <summary>
    ''' PageCount and PageIndex are refreshed on every Paint and first set in the constructor.
    ''' </summary>
    Public Property PageCount() As Integer
        Get
            Return _pageCount
        End Get
        Set(ByVal value As Integer)
            _pageCount = value
        End Set
    End Property
    Public Property PageIndex() As Integer
        Get
            Return _pageIndex
        End Get
        Set(ByVal value As Integer)
            _pageIndex = value
        End Set
    End Property

    ''' <summary>
    ''' The getter gives Nothing when ddClients is bound to anything other than an XPCollection of
    ''' Client. The setter needs a non-Nothing value, and both name columns must already exist in
    ''' the lookup. The sort goes onto the collection that was passed in, so an editor that shares
    ''' another editor's collection also sorts that one. DataSource is assigned last, after the
    ''' display member and columns are set.
    ''' </summary>
    Public Property ClientList() As XPCollection(Of vellaLix.Data.Client) Implements ITemplateEditorTX.ClientList
        Get
            Return TryCast(ddClients.DataSource, XPCollection(Of vellaLix.Data.Client))
        End Get
        Set(ByVal value As XPCollection(Of vellaLix.Data.Client))
            With ddClients
                .ValueMember = "ClientGUID"
                .ShowHeader = False
                If My.MyApplication.LANNEVEL.ClientNameLastFirst Then
                    .DisplayMember = "ClientLastFirstName"
                    .Columns("ClientFirstLastName").Visible = False
                    .Columns("ClientLastFirstName").Visible = True
                    value.Sorting.Add(New SortProperty("ClientLastFirstName", DevExpress.Xpo.DB.SortingDirection.Ascending))
                Else
                    .DisplayMember = "ClientFirstLastName"
                    .Columns("ClientLastFirstName").Visible = False
                    .Columns("ClientFirstLastName").Visible = True
                    value.Sorting.Add(New SortProperty("ClientFirstLastName", DevExpress.Xpo.DB.SortingDirection.Ascending))
                End If
                .DataSource = value
            End With
        End Set
    End Property

    ''' <summary>
    ''' Returns the first TemplateEditorDX among MainForm's MDI children, or Nothing.
    ''' InitialiseEditorControl calls this before it sets Me.MdiParent, so the form being built is
    ''' not yet a child and any editor found is another one.
    ''' </summary>
    Private Function GetFirstExistingLetterEditorWindow() As TemplateEditorDX
        For Each childForm As Form In My.Application.OpenForms("MainForm").MdiChildren
            Dim editor As TemplateEditorDX = TryCast(childForm, TemplateEditorDX)
            If editor IsNot Nothing Then
                Return editor
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' When another editor exists, the presenter is created with the True flag and every drop-down
    ''' data source is copied by reference from that editor's view. Otherwise the plain presenter
    ''' fills them itself. The form joins MainForm's MDI children only after that lookup, and
    ''' dictionaries load last.
    ''' </summary>
    Private Sub InitialiseEditorControl()

        Dim frm As TemplateEditorDX = GetFirstExistingLetterEditorWindow()

        ' if any open editing forms exist, grab the set of objects
        If ((My.Application.OpenForms("MainForm").MdiChildren.Length > 0) AndAlso (frm IsNot Nothing)) Then

            ' create new presenter 
            presenter = New TemplateEditorDXPresenter(Me, True)

            ' point the datasources to the existing ones
            LetterDataSource = frm.EditorPresenter.EditorView.LetterDataSource
            LetterTemplateList = frm.EditorPresenter.EditorView.LetterTemplateList
            ClientList = frm.EditorPresenter.EditorView.ClientList
            ClientAppointmentList = frm.EditorPresenter.EditorView.ClientAppointmentList
            ConsultationItems = frm.EditorPresenter.EditorView.ConsultationItems
            ReferrerItems = frm.EditorPresenter.EditorView.ReferrerItems
            ClientHistoryItems = frm.EditorPresenter.EditorView.ClientHistoryItems
            AppointmentItems = frm.EditorPresenter.EditorView.AppointmentItems
            ClientItems = frm.EditorPresenter.EditorView.ClientItems
            ClientAddressItems = frm.EditorPresenter.EditorView.ClientAddressItems
            SnippetItems = frm.EditorPresenter.EditorView.SnippetItems
            ClientTables = frm.EditorPresenter.EditorView.ClientTables
            ClientEmailItems = frm.EditorPresenter.EditorView.ClientEmailItems
            ClientPhoneItems = frm.EditorPresenter.EditorView.ClientPhoneItems
        Else

            ' create a new presenter and re-populate the editor drop-downs
            presenter = New TemplateEditorDXPresenter(Me)
        End If
        Me.MdiParent = My.Application.OpenForms("MainForm")

        LoadEditorDictionaries()
    End Sub

#Region "  Page Layout  "

    Private Sub PrintLayoutView_PageCountChanged(sender As System.Object, e As System.EventArgs)
    End Sub
    ' The caret's page and the page count, as the print layout lays the letter out now.
    Private Sub TemplateEditorDX_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        PageIndex = RichEditControl.Views.PrintLayoutView.CurrentPageIndex
        PageCount = GetTotalPages()
    End Sub
    ''' <summary>
    ''' Shorthand used by MergeDoc and every Process sub; it always reflects the control's current
    ''' document.
    ''' </summary>
    Private ReadOnly Property Document() As DevExpress.XtraRichEdit.API.Native.Document
        Get
            Return RichEditControl.Document
        End Get
    End Property
    ''' <summary>
    ''' Counts pages as the print layout view currently lays them out, so the count changes as the
    ''' content is edited or merged.
    ''' </summary>
    Private Function GetTotalPages() As Integer
        Return RichEditControl.Views.PrintLayoutView.PageCount
    End Function
#End Region

#Region "  Mail Merge  "

    ''' <summary>
    ''' BeginUpdate and EndUpdate sit in Try/Finally, so the control repaints once after all the
    ''' replacements and is unlocked even if a replacement throws. Only row 0 of each table is
    ''' merged. Once a placeholder is replaced it is gone, so if two field lists hold the same
    ''' label, the table processed first supplies its value.
    ''' </summary>
    Private Function MergeDoc() As System.Drawing.Printing.PrintDocument
        RichEditControl.BeginUpdate()
        Try
        Dim printDoc As New System.Drawing.Printing.PrintDocument
        printDoc.PrinterSettings.FromPage = 0
        ' The print range runs from 0 to the page count taken before any placeholder is replaced.
        printDoc.PrinterSettings.ToPage = GetTotalPages()

        If _clientData.Rows.Count > 0 Then
            ProcessDataTable(_clientData.Rows(0), _clientItems)
        End If
        If _clientData.Rows.Count > 0 Then
            ' A DBNull gender leaves "(Gender Expanded)" unreplaced; the friendly ID is merged
            ' whenever a client row exists.
            If Not IsDBNull(_clientData.Rows(0)("Gender")) Then
                ProcessGenderExpanded(CStr(_clientData.Rows(0)("Gender")))
            End If
            ProcessFriendlyClientID(ClientGUID)
        End If
        If _clientEmailData.Rows.Count > 0 Then
            ProcessDataTable(_clientEmailData.Rows(0), _clientEmailItems)
        End If
        If _clientPhoneData.Rows.Count > 0 Then
            ProcessDataTable(_clientPhoneData.Rows(0), _clientPhoneItems)
        End If
        If _clientAddressData.Rows.Count > 0 Then
            ProcessDataTable(_clientAddressData.Rows(0), _clientAddressItems)
        End If
        If _clientHistoryData.Rows.Count > 0 Then
            ProcessDataTable(_clientHistoryData.Rows(0), _clientHistoryItems)
        End If
        ' Consultation fields are merged only when appointment data exists, because their check is
        ' nested inside this one.
        If _appointmentData IsNot Nothing Then
            If _appointmentData.Rows.Count > 0 Then
                ProcessDataTable(_appointmentData.Rows(0), _appointmentItems)
            End If
            If _appointmentData.Rows.Count > 0 Then
                ProcessAppointmentDateDay(CDate(_appointmentData.Rows(0)("AppointmentDate")))
            End If
            If _consultationData.Rows.Count > 0 Then
                ProcessDataTable(_consultationData.Rows(0), _consultationItems)
            End If
        End If
        If _referrerData.Rows.Count > 0 Then
            ProcessDataTable(_referrerData.Rows(0), _referrerItems)
        End If

        ' Computed fields are merged after the table fields, so they fill only placeholders the
        ' tables did not already replace.
        ProcessCommonFields()
        ProcessClientData("MedicalConditionsAll")
        ProcessClientData("MedicationsAll")
        ProcessClientData("Supplements")
        ProcessClientData("MedicalConditionsCurrent")
        ProcessClientData("MedicationsCurrent")
        ProcessBenefitType()

        ' Orientation follows the first section's proportions, and equal sides count as portrait.
        ' An A4 page of 21 x 29.7 cm gives Landscape = False.
        If Document.Sections(0).Page.Width > Document.Sections(0).Page.Height Then
            printDoc.DefaultPageSettings.Landscape = True
        Else
            printDoc.DefaultPageSettings.Landscape = False
        End If
        ' PaperSize takes hundredths of an inch, so the page size is read in inches.
        Dim savedUnit As DevExpress.Office.DocumentUnit = Document.Unit
        Document.Unit = DevExpress.Office.DocumentUnit.Inch
        ' Worked numbers for A4: 21 cm is 8.268 in, so the width is CInt(826.8) = 827; 29.7 cm is
        ' 11.693 in, so the height is CInt(1169.3) = 1169.
        printDoc.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("new size", CInt(Document.Sections(0).Page.Width * 100), CInt(Document.Sections(0).Page.Height * 100))
        ' Restoring the unit keeps later code that reads page sizes from seeing inches.
        Document.Unit = savedUnit
        ' Margins are in hundredths of an inch, so each margin is 0.01 in.
        printDoc.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(1, 1, 1, 1)
        Return printDoc
        Finally
            RichEditControl.EndUpdate()
        End Try
    End Function

    ''' <summary>
    ''' Replaces each "(Field)" of the field list with the row's value in its FieldName column.
    ''' Fields the row does not hold are left for the other tables and Process subs. A date (a value with
    ''' no time of day) merges in the merge's date format.
    ''' </summary>
    Private Sub ProcessDataTable(ByVal row As DataRow, ByVal items As DataTable)
        ' A Nothing field list is a no-op, so a table whose field list was never loaded merges
        ' nothing.
        If items Is Nothing Then Exit Sub
        For Each item As DataRow In items.Rows
            Dim fieldName As String = CStr(item("FieldName"))
            If row.Table.Columns.Contains(fieldName) Then
                Dim value As Object = row(fieldName)
                ' DBNull merges as empty text, so the placeholder disappears rather than staying
                ' visible.
                Dim text As String = If(IsDBNull(value), "", value.ToString)
                ' Only a midnight DateTime gets the merge date format; a value with any time of
                ' day, such as 14:30, keeps its plain ToString text.
                If TypeOf value Is Date AndAlso CDate(value).TimeOfDay = TimeSpan.Zero Then text = FormatMergeDate(CDate(value))
                ' SearchOptions.None matches without case sensitivity or whole-word matching, so
                ' "(field)" written in any case is also replaced.
                Document.ReplaceAll("(" & CStr(item("Field")) & ")", text, SearchOptions.None)
            End If
        Next
    End Sub

    ' The merge's date format is the one chosen in Options (Default Date Format); with none chosen, the short date.
    Private Shared Function FormatMergeDate(ByVal value As Date) As String
        Dim dateFormat As String = My.Application.LANNEVEL.DefaultDateFormat
        ' "d" is the .NET standard short-date pattern of the current culture.
        Return Format(value, If(String.IsNullOrEmpty(dateFormat), "d", dateFormat))
    End Function

    ''' <summary>
    ''' The code is trimmed and upper-cased before matching, so "m " gives "Male". Any other code,
    ''' such as "X", is merged exactly as stored, untrimmed.
    ''' </summary>
    Private Sub ProcessGenderExpanded(ByVal gender As String)
        Dim expanded As String = gender
        Select Case gender.Trim.ToUpper
            Case "M"
                expanded = "Male"
            Case "F"
                expanded = "Female"
        End Select
        Document.ReplaceAll("(Gender Expanded)", expanded, SearchOptions.None)
    End Sub

    ''' <summary>
    ''' The presenter turns the GUID into the displayed client ID; this sub only places that text.
    ''' </summary>
    Private Sub ProcessFriendlyClientID(ByVal clientGUID As Guid)
        Document.ReplaceAll("(ClientID)", presenter.GetFriendlyClientID(clientGUID), SearchOptions.None)
    End Sub

    ''' <summary>
    ''' The pattern gives the full weekday name, the day without a leading zero, the full month name
    ''' and a four-digit year, in the current culture.
    ''' </summary>
    Private Sub ProcessAppointmentDateDay(ByVal appointmentDate As Date)
        Document.ReplaceAll("(AppointmentDayDate)", Format(appointmentDate, "dddd, d MMMM yyyy"), SearchOptions.None)
    End Sub

    ''' <summary>
    ''' The client's first and next appointment dates, the two computed fields of the client list.
    ''' </summary>
    Private Sub ProcessCommonFields()
        ' With no client selected, both placeholders stay in the letter as written.
        If Me.ClientGUID.Equals(Guid.Empty) Then Exit Sub
        Document.ReplaceAll("(FirstAppointmentDate)", FormatAppointmentDate(presenter.GetFirstAppointmentDate), SearchOptions.None)
        Document.ReplaceAll("(NextAppointmentDate)", FormatAppointmentDate(presenter.GetNextAppointmentDate), SearchOptions.None)
    End Sub

    ' The presenter gives Nothing (DateTime.MinValue) for a date that isn't there, which merges as empty text.
    Private Shared Function FormatAppointmentDate(ByVal appointmentDate As Date) As String
        Return If(appointmentDate = Nothing, "", FormatMergeDate(appointmentDate))
    End Function

#End Region

#Region "  Spell checker  "


#Region "  Selection  "

#End Region

#End Region

#Region " Replace Text "

#Region "  Dialogs  "

#End Region

#End Region

#Region "  Document loading  "
    ''' <summary>
    ''' The wait dialog opens before InitializeComponent, and each overload that chains here closes
    ''' it again. The page starts as A4 in document units and is later set to 21 x 29.7 in
    ''' centimetres. The label group is cloned from the main ribbon only if "RibbonPageGroup8"
    ''' exists there. The command factory is replaced before InitialiseEditorControl, so the
    ''' presenter only ever works with the wrapped service.
    ''' </summary>
    Public Sub New()
        MainForm.ShowNewWaitDialog("Loading...")
        InitializeComponent()

        RichEditControl.Document.Sections(0).Page.PaperKind = System.Drawing.Printing.PaperKind.A4
        RichEditControl.Unit = DevExpress.Office.DocumentUnit.Document
        RichEditControl.Document.Unit = DevExpress.Office.DocumentUnit.Document

        mainRibbon = CType(My.Application.OpenForms("MainForm"), MainForm).RibbonControl1
        If mainRibbon.GetGroupByName("RibbonPageGroup8") IsNot Nothing Then
            Dim labelGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup = mainRibbon.GetGroupByName("RibbonPageGroup8")
            pgeLabel.Groups.Add(CType(labelGroup.Clone(), DevExpress.XtraBars.Ribbon.RibbonPageGroup))
        End If

        ' Registers the rich-edit spell-check controller for the RichEditControl type, so
        ' SpellChecker1 can check this control.
        DevExpress.XtraSpellChecker.Native.SpellCheckTextControllersManager.Default.RegisterClass(GetType(DevExpress.XtraRichEdit.RichEditControl), GetType(DevExpress.XtraRichEdit.SpellChecker.RichEditSpellCheckController))
        AddHandler RichEditControl.PopupMenuShowing, AddressOf RichEditControl_PopupMenuShowing
        ReplaceRichEditCommandFactoryService(RichEditControl)
        InitialiseEditorControl()

        RichEditControl.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.PrintLayout
        RichEditControl.LayoutUnit = DevExpress.XtraRichEdit.DocumentLayoutUnit.Document
        ' Switches MainForm's ribbon to the first visible page of its TotalPageCategory.
        MainForm.MainFormRibbonControl.SelectedPage = CType(MainForm.MainFormRibbonControl.TotalPageCategory.GetVisiblePages()(0), DevExpress.XtraBars.Ribbon.RibbonPage)
        PageIndex = RichEditControl.Views.PrintLayoutView.CurrentPageIndex
        ' Page width and height below are in centimetres because both units are switched here
        ' first.
        RichEditControl.Document.Unit = DevExpress.Office.DocumentUnit.Centimeter
        RichEditControl.Unit = DevExpress.Office.DocumentUnit.Centimeter
        PageCount = RichEditControl.Views.PrintLayoutView.PageCount
        RichEditControl.Document.Sections(0).Page.Width = 21.0F
        RichEditControl.Document.Sections(0).Page.Height = 29.7F
        AddHandler RichEditControl.Views.PrintLayoutView.PageCountChanged, AddressOf PrintLayoutView_PageCountChanged
        TableToolsRibbonPageCategory1.Visible = False
        HeaderFooterToolsRibbonPageCategory1.Visible = False
        MainForm.HideNewWaitDialog()
    End Sub

    ''' <summary>
    ''' The existing factory is kept and handed to the custom one along with the
    ''' DoSavePromptAfterPrint and HasSelectedClient delegates. If the control exposes no factory
    ''' service, nothing is replaced.
    ''' </summary>
    Private Sub ReplaceRichEditCommandFactoryService(ByVal editorControl As DevExpress.XtraRichEdit.RichEditControl)
        Dim service As IRichEditCommandFactoryService = editorControl.GetService(Of IRichEditCommandFactoryService)()
        If service Is Nothing Then
            Return
        End If
        editorControl.RemoveService(GetType(IRichEditCommandFactoryService))
        editorControl.AddService(GetType(IRichEditCommandFactoryService), New CustomRichEditCommandFactoryService(editorControl, service, AddressOf DoSavePromptAfterPrint, AddressOf HasSelectedClient))
    End Sub

    ''' <summary>
    ''' The template is loaded only after the base constructor has built the presenter and data
    ''' sources.
    ''' </summary>
    Sub New(ByVal LetterTemplate As String)
        Me.New()
        LoadTemplate(LetterTemplate, True)
        MainForm.HideNewWaitDialog()
    End Sub

    ''' <summary>
    ''' Both the ClientGUID property and the container's EditValue are set, so the selection shows
    ''' in the drop-down as well as being stored on the form.
    ''' </summary>
    Sub New(ByVal LetterTemplate As String, ByVal SelectedClientGUID As Guid)
        Me.New(LetterTemplate)
        ClientGUID = SelectedClientGUID
        ddClientsContainer.EditValue = SelectedClientGUID
        MainForm.HideNewWaitDialog()
    End Sub

    ''' <summary>
    ''' The drop-down is set from _appointmentGUID after the AppointmentGUID assignment, and the
    ''' client is already chosen by the chained constructor.
    ''' </summary>
    Sub New(ByVal LetterTemplate As String, ByVal SelectedClientGUID As Guid, ByVal SelectedAppointmentGUID As Guid)
        Me.New(LetterTemplate, SelectedClientGUID)

        AppointmentGUID = SelectedAppointmentGUID
        ddAppointmentsContainer.EditValue = _appointmentGUID
        MainForm.HideNewWaitDialog()
    End Sub
#End Region

End Class
