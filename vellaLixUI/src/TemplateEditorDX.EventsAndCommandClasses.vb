' Handles the template editor form's events: custom drag and drop of text into the rich edit
' control, ribbon buttons for templates, clients, spell checking, header and footer navigation and
' label pages, and saving the letter to a client's folder or to a file the user picks. A command
' factory replaces the control's built-in file and print commands. The file commands do nothing,
' and the print commands call two delegates given to the factory so that a save prompt can follow
' printing when a client is selected. Saving goes through FileSaveToClientRecord or
' FileSaveToComputer, which choose a target from the control's CurrentFileName and whether that
' path contains the client GUID, then write in the format GetDocFormat picks. PDF output first
' writes a DOCX copy to the temp folder and then exports it, and every completed save reloads the
' document through LoadFileMain from CurrentFileName.
Imports System
Imports System.IO
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Emf
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.Utils.Gesture
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraRichEdit.Localization
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.LookAndFeel
Imports DevExpress.Office
Imports DevExpress.Services
Imports DevExpress.XtraRichEdit.Menu
Imports DevExpress.XtraRichEdit.Services
Imports System.Collections.Generic
Imports DevExpress.Office.UI
Imports DevExpress.Printing
Imports DevExpress.Xpo
Imports vellaLix.MPPresenter
Imports MPLicense
Imports vellaLix.UI.DocumentManagement
Imports DevExpress.Office.Utils
Imports vellaLix.LORRORIA.DEF

Partial Public Class TemplateEditorDX
    Inherits DevExpress.XtraEditors.XtraForm
    Implements ITemplateEditorTX

#Region "Variables"

    ''' <summary>
    ''' The letters ribbon page; mainRibbon_SelectedPageChanged compares the selected page's Name
    ''' against this page's Name to restore the panels and pages that the label page hides.
    ''' </summary>
    Friend WithEvents pgeLetters As DevExpress.XtraRichEdit.UI.FileRibbonPage

#End Region

#Region "Custom Drag/Drop Handlers"

    ''' <summary>
    ''' Runs only while customDragDropTarget is set, and then takes over the drop feedback. The
    ''' caret follows the mouse, and a 2-pixel blue bar is painted where the text will land.
    ''' </summary>
    Private Sub RichEditControl_DragOver(sender As Object, e As DragEventArgs) Handles RichEditControl.DragOver
        If Not customDragDropTarget Then Return
        ' MousePosition is in screen coordinates, so it is converted to the control's client
        ' pixels and then to document units before the control can map it to a document position.
        Dim mousePos As System.Drawing.Point = RichEditControl.PointToClient(MousePosition)
        Dim pos As DocumentPosition = RichEditControl.GetPositionFromPoint(Units.PixelsToDocuments(mousePos, RichEditControl.DpiX, RichEditControl.DpiY))
        ' Over a spot with no document position, such as outside the page, the caret and marker
        ' stay where they were.
        If pos Is Nothing Then Return
        Dim rect As Rectangle = Units.DocumentsToPixels(RichEditControl.GetBoundsFromPosition(pos), RichEditControl.DpiX, RichEditControl.DpiY)
        ' The caret is moved here because RichEditControl_DragDrop inserts the text at the caret,
        ' not at the drop point.
        RichEditControl.Document.CaretPosition = pos
        ' The Graphics object is created once and cached in richEditGraphics, then reused on every
        ' later DragOver.
        If richEditGraphics Is Nothing Then
            richEditGraphics = RichEditControl.CreateGraphics()
        End If
        ' The character bounds are narrowed to a thin vertical bar. The Refresh that follows
        ' repaints the control first, which wipes the bar drawn on the previous DragOver before
        ' the new one is filled.
        rect.Width = 2
        RichEditControl.Refresh()
        richEditGraphics.FillRectangle(Brushes.Blue, rect)
        RichEditControl.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Inserts the dragged text at the caret that DragOver positioned, then clears
    ''' customDragDropTarget so both handlers return early until the flag is set again.
    ''' </summary>
    Private Sub RichEditControl_DragDrop(sender As Object, e As DragEventArgs) Handles RichEditControl.DragDrop
        If Not customDragDropTarget Then Return
        ' Only the string format of the dragged data is read; data with no string form yields
        ' Nothing here.
        Dim dataString As String = CStr(e.Data.GetData(DataFormats.StringFormat))
        RichEditControl.Document.InsertText(RichEditControl.Document.CaretPosition, dataString)
        customDragDropTarget = False
    End Sub


#End Region

#Region "Control Events"

    ''' <summary>
    ''' Wraps the control's mouse handler service. When IsLabelTemplate is True, left-button presses
    ''' are swallowed, so left clicks do not reach the editor.
    ''' </summary>
    Public Class LetterEditorCustomMouseHandlerService
        Inherits MouseHandlerServiceWrapper

        ''' <summary>
        ''' Stored by the two- and three-argument constructors only; the single-argument constructor
        ''' leaves it Nothing.
        ''' </summary>
        Private provider As IServiceProvider

        Private _isLabelTemplate As Boolean
        Public Property IsLabelTemplate() As Boolean
            Get
                Return _isLabelTemplate
            End Get
            Set(ByVal value As Boolean)
                _isLabelTemplate = value
            End Set
        End Property

        ''' <summary>
        ''' Chains to the two-argument constructor first, so the wrapped service and provider are
        ''' set before the label flag.
        ''' </summary>
        Public Sub New(ByVal provider As IServiceProvider, ByVal service As IMouseHandlerService, ByVal IsLabelTemplate As Boolean)
            Me.New(provider, service)
            _isLabelTemplate = IsLabelTemplate
        End Sub

        Public Sub New(ByVal provider As IServiceProvider, ByVal service As IMouseHandlerService)
            MyBase.New(service)
            Me.provider = provider
        End Sub

        ''' <summary>
        ''' Leaves both provider and the label flag at their defaults, so every mouse press is
        ''' passed through.
        ''' </summary>
        Public Sub New(ByVal service As IMouseHandlerService)
            MyBase.New(service)
        End Sub

        ''' <summary>
        ''' Only the left button is blocked for label templates; right and middle presses still go
        ''' to the wrapped handler, and so do all presses for letters.
        ''' </summary>
        Public Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
            If _isLabelTemplate AndAlso e.Button = MouseButtons.Left Then
                Return
            End If
            MyBase.OnMouseDown(e)
        End Sub
    End Class

    ''' <summary>
    ''' A context-menu entry whose caption is the suggestion text. Clicking it replaces a fixed
    ''' document range with the item's Tag text.
    ''' </summary>
    Public Class SnippetMenuItem
        Inherits DXMenuItem

        Private ReadOnly _document As DevExpress.XtraRichEdit.API.Native.Document
        ''' <summary>
        ''' The range that the click replaces, captured when the item is built; edits made before
        ''' the click do not move it.
        ''' </summary>
        Private ReadOnly range As DocumentRange

        Public Sub New(ByVal document As DevExpress.XtraRichEdit.API.Native.Document, ByVal suggestion As String, ByVal range As DocumentRange)
            MyBase.New(suggestion)
            Me._document = document
            Me.range = range
        End Sub

        ''' <summary>
        ''' The replacement comes from Tag, not from the caption passed to the constructor, so the
        ''' creator must set Tag before the item can be clicked.
        ''' </summary>
        Protected Overrides Sub OnClick()
            _document.Replace(range, Tag.ToString())
        End Sub
    End Class


    ''' <summary>
    ''' Once a letter has loaded, title-bar change marking is switched on; for label templates
    ''' AllowChange is left as it was.
    ''' </summary>
    Private Sub RichEditControl_DocumentLoaded(sender As Object, e As EventArgs) Handles RichEditControl.DocumentLoaded
        If _
            (Not IsLabelTemplate) Then _
            AllowChange = True
    End Sub

    ''' <summary>
    ''' Keeps a single trailing asterisk in the form title while the document is modified. For
    ''' example, "Letter1" becomes "Letter1*". In every other case all asterisks are stripped from
    ''' the title.
    ''' </summary>
    Private Sub RichEditControl_ModifiedChanged(sender As Object, e As EventArgs) Handles _
        RichEditControl.ModifiedChanged
        ' The Contains check stops a second asterisk from being added when Modified flips again,
        ' and AllowChange keeps the mark off until RichEditControl_DocumentLoaded has enabled it.
        If (Not Text.Contains("*")) AndAlso AllowChange AndAlso DirectCast(sender, RichEditControl).Modified Then
            Text = String.Format("{0}*", Text)
        Else
            Text = Text.Replace("*", "")
        End If
    End Sub

    Private Sub TemplateEditorDX_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A Cancel answer from the save check keeps the form open; any other result lets it close.
        Dim diagRes As DialogResult = SaveDocumentWithVerification(True, False)
        If diagRes = DialogResult.Cancel Then
            e.Cancel = True
        End If
    End Sub

    Private Sub btnOpenFile_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) _
        Handles btnOpenFile.ItemClick
        LoadFileMain("", False, True)
    End Sub

    Private Sub btnNewDocument_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles _
        btnNewDocument.ItemClick
        ' Asks the main form for the template named "Blank" for the currently selected client.
        MainForm.GetLetter("Blank", ClientGUID)
    End Sub

    Private Sub bciCheckAsTyped_CheckedChanged(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles _
        bciCheckAsTyped.CheckedChanged
        ' Tag holds the enabled icon, which is restored when the item is checked; GlyphDisabled is
        ' shown when it is unchecked.
        Dim check As BarCheckItem = CType(sender, BarCheckItem)
        If check.Checked Then
            ' Enable spell checking as typing.
            SpellChecker1.SpellCheckMode = SpellCheckMode.AsYouType
            bciCheckAsTyped.Glyph = CType(bciCheckAsTyped.Tag, Image)
        Else
            ' Disable spell checking as typing. 
            SpellChecker1.SpellCheckMode = SpellCheckMode.OnDemand
            bciCheckAsTyped.Glyph = bciCheckAsTyped.GlyphDisabled
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the label template list every time the drop-down editor opens. Each template listed
    ''' in ddTemplates' DataTable is loaded into a throwaway RichEditControl, and a template is kept
    ''' only if its document has a "LabelText" variable.
    ''' </summary>
    Private Sub beiLabelTemplates_ShowingEditor(ByVal sender As Object, ByVal e As ItemCancelEventArgs) _
        Handles beiLabelTemplates.ShowingEditor
        Dim fileList As New List(Of LabelTemplateFile)
        fileList.Clear()
        ' The temporary control exists only to read document variables and is disposed when the
        ' loop ends, so the letter on screen is never touched.
        Using richCtl As New RichEditControl
            For Each row As DataRow In DirectCast(ddTemplates.DataSource, DataTable).Rows
                Try
                    ' Every template is loaded as OpenXml whatever its extension, so a file in
                    ' another format fails here and is skipped by the Catch.
                    richCtl.LoadDocument(row("ReportPath").ToString, DocumentFormat.OpenXml)
                Catch ex As Exception 'skip a template that cannot be loaded
                    Continue For
                End Try
                ' Row columns map to LabelTemplateFile as ID to ID, ReportPath to FilePath and
                ' Report to Name.
                If (richCtl.Document.Variables("LabelText") IsNot Nothing) Then fileList.Add(New LabelTemplateFile(row("ID").ToString, row("ReportPath").ToString, row("Report").ToString))
            Next
        End Using
        'set the datasource of the drop down
        With repoLabelTemplates
            .DataSource = fileList
            .ShowHeader = False
            .AllowNullInput = DefaultBoolean.False
            ' These member names bind to LabelTemplateFile properties by string, so renaming those
            ' properties breaks the lookup. The edit value is the template's file path, and the
            ' shown text is its Name.
            .ValueMember = "FilePath"
            .DisplayMember = "Name"
            .Columns.Clear()
            .Columns.Add(New LookUpColumnInfo("Name", 120, "Template"))
            .NullText = String.Empty
            .DropDownRows = 10
        End With
    End Sub

    Private Sub repoLabelTemplates_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
        repoLabelTemplates.EditValueChanged
        Dim le As LookUpEdit = CType(sender, LookUpEdit)
        ' EditValue holds the FilePath chosen in the lookup, and a Nothing value is ignored.
        If le.EditValue IsNot Nothing Then
            selectedTemplatePath = CStr(le.EditValue)
            _selectedTemplate = le.Text
            ' The letter is requested by file name without folder or extension. For example,
            ' "Templates\Address Labels.docx" requests "Address Labels".
            MainForm.GetLetter(Path.GetFileNameWithoutExtension(selectedTemplatePath), ClientGUID)
            ' The client drop-down becomes usable only after a label template has been picked.
            ddClientsContainer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The template list is read again from the template folder before it drops down, so templates added
    ''' since the editor opened are offered.
    ''' </summary>
    Private Sub ddTemplatesContainer_ShowingEditor(ByVal sender As Object, ByVal e As ItemCancelEventArgs) Handles ddTemplatesContainer.ShowingEditor
        presenter.GetLetterTemplateList()
    End Sub

    ' Renamed, added and deleted templates show in the template list afterwards.
    Private Sub barbtnitmManageTemplates_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles barbtnitmManageTemplates.ItemClick
        Using frm As New ManageTemplates
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog(Me)
        End Using
        presenter.GetLetterTemplateList()
    End Sub

    ' The selected template is loaded again (after the save prompt), its fields unmerged.
    Private Sub barbtnitmReloadTemplateSmall_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles barbtnitmReloadTemplateSmall.ItemClick
        ' Reloads SelectedTemplate, the name the label lookup stored in _selectedTemplate when it
        ' was picked.
        LoadTemplate(SelectedTemplate, True)
    End Sub

    Private Sub btnRefresh_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles btnRefresh.ItemClick
        ' Reloads the client drop-down so that clients added elsewhere appear.
        presenter.GetClientList()
    End Sub

    ' The logged-in user's name replaces the selection.
    Private Sub barbtnitmCurrentUsername_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles barbtnitmCurrentUsername.ItemClick
        Document.Replace(Document.Selection, String.Format("{0} {1}", My.Application.UserDetails.UserFirstname, My.Application.UserDetails.UserLastName))
        ' Focus goes back to the editor so typing continues at the replaced text.
        RichEditControl.Focus()
    End Sub

    Private Sub barbtnitmSpellCheck_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles barbtnitmSpellCheck.ItemClick
        SpellChecker1.Check(RichEditControl)
    End Sub

    ' F3 finds the selected text (or the text last searched) again after the selection, Shift+F3 before it, and
    ' selects what it finds.
    Private Sub RichEditControl_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles RichEditControl.KeyDown
        ' Every key other than F3 passes through to the editor untouched.
        If e.KeyCode <> Keys.F3 Then Return
        Dim selection As DocumentRange = Document.Selection
        ' A non-empty selection becomes the new search text. With nothing selected, the previous
        ' searchString is reused, and if none was ever set the key does nothing.
        If selection.Length > 0 Then searchString = Document.GetText(selection)
        If searchString = "" Then Return
        direction = If(e.Shift, SearchDirection.Backward, SearchDirection.Forward)
        ' The search range depends on direction. Forward covers the selection end to the document
        ' end, and backward covers position 0 to the selection start. With a 100-character
        ' document and a selection over 10–15, forward searches 15–100 and backward searches 0–10,
        ' so the current match is never found again.
        Dim search As ISearchResult = Document.StartSearch(searchString, options, direction, If(e.Shift, Document.CreateRange(0, selection.Start.ToInt()), Document.CreateRange(selection.End, Document.Length - selection.End.ToInt())))
        ' Only the first hit in that range is selected; the search does not wrap past the range
        ' end.
        If search.FindNext() Then Document.Selection = search.CurrentResult
    End Sub

    ' Switch goes between the first section's header and footer (from the letter, to the footer).
    Private Sub barbtnitmSwitchHF_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles barbtnitmSwitchHF.ItemClick
        ' The first call moves into the footer and returns True. When the caret is already in the
        ' footer, that call returns the editor to the letter and reports False, and the header is
        ' opened instead.
        If Not GoToHeaderFooter(True, HeaderFooterType.Primary) Then GoToHeaderFooter(False, HeaderFooterType.Primary)
    End Sub

    ' Goto Normal goes from the letter into the normal header, and from any header or footer back to the letter.
    Private Sub barbtnitmGoToNormal_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles barbtnitmGoToNormal.ItemClick
        ' Opening and closing the caret's sub-document straight away yields the part the caret is
        ' in, whether the main document, a header or a footer, without editing it.
        Dim caretPart As SubDocument = Document.CaretPosition.BeginUpdateDocument()
        Document.CaretPosition.EndUpdateDocument(caretPart)
        ' The reference comparison with Document tells the main body apart from any header or
        ' footer.
        If caretPart Is Document Then GoToHeaderFooter(False, HeaderFooterType.Primary) Else Document.ChangeActiveDocument(Document)
    End Sub

    Private Sub barbtnitmGoToFirst_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles barbtnitmGoToFirst.ItemClick
        ' Opens the first-page header of section 0, or returns to the letter when the caret is
        ' already in it.
        GoToHeaderFooter(False, HeaderFooterType.First)
    End Sub

    ''' <summary>
    ''' Moves the editing into the first section's header or footer of the given type and returns True; when the
    ''' editing is there already, moves it back to the letter and returns False.
    ''' </summary>
    Private Function GoToHeaderFooter(ByVal footer As Boolean, ByVal type As HeaderFooterType) As Boolean
        ' Only the first section's header and footer are reached; headers of later sections are
        ' never opened here.
        Dim section As Section = Document.Sections(0)
        ' The header or footer is opened with BeginUpdate, which must be balanced by the matching
        ' EndUpdate call at the end of this function.
        Dim part As SubDocument = If(footer, section.BeginUpdateFooter(type), section.BeginUpdateHeader(type))
        Dim caretPart As SubDocument = Document.CaretPosition.BeginUpdateDocument()
        Document.CaretPosition.EndUpdateDocument(caretPart)
        ' The result is True when the caret is outside the target part, and in that case the
        ' editor moves into it; otherwise the editor moves back to the main document.
        GoToHeaderFooter = caretPart IsNot part
        Document.ChangeActiveDocument(If(GoToHeaderFooter, part, Document))
        If footer Then section.EndUpdateFooter(part) Else section.EndUpdateHeader(part)
    End Function

    ''' <summary>
    ''' A Yes answer saves through FileSaveToClientRecord, which itself stops with a warning when no
    ''' client is selected.
    ''' </summary>
    Private Sub DoSavePromptAfterPrint()
        If _
            XtraMessageBox.Show("Do you wish to save the document to the Clients Record?", "Save Document", _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes _
            Then FileSaveToClientRecord()
    End Sub

    Private Function HasSelectedClient() As Boolean
        ' A Nothing edit value converts to Guid.Empty, so an empty drop-down also counts as no
        ' client.
        Return CType(ddClientsContainer.EditValue, Guid) <> Guid.Empty
    End Function

    ''' <summary>
    ''' The editor's ribbon, handled here so that switching between the label and letter pages can
    ''' change which panels and pages are available.
    ''' </summary>
    Private WithEvents mainRibbon As DevExpress.XtraBars.Ribbon.RibbonControl
    ''' <summary>
    ''' Only two pages are acted on: the label page, which hides the letter-only pages when a label
    ''' template is open, and the letters page, which shows them again. Selecting any other page
    ''' changes nothing.
    ''' </summary>
    Private Sub mainRibbon_SelectedPageChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mainRibbon.SelectedPageChanged
        If mainRibbon.SelectedPage.Name = pgeLabel.Name Then
            If IsLabelTemplate Then
                PanelsEnabled(False)
                HideNonLabelPages(False)
            End If
        ElseIf mainRibbon.SelectedPage.Name = pgeLetters.Name Then
            PanelsEnabled(True)
            HideNonLabelPages(True)
        End If
    End Sub

    ''' <summary>
    ''' True shows and False hides the Edit, Insert, View, Page Layout and Letters pages. They are
    ''' found by caption, and a page whose caption is absent is skipped.
    ''' </summary>
    Private Sub HideNonLabelPages(ByVal showPages As Boolean)
        If mainRibbon.TotalPageCategory.GetPageByText("Edit") IsNot Nothing Then
            mainRibbon.TotalPageCategory.GetPageByText("Edit").Visible = showPages
        End If
        If mainRibbon.TotalPageCategory.GetPageByText("Insert") IsNot Nothing Then
            mainRibbon.TotalPageCategory.GetPageByText("Insert").Visible = showPages
        End If
        If mainRibbon.TotalPageCategory.GetPageByText("View") IsNot Nothing Then
            mainRibbon.TotalPageCategory.GetPageByText("View").Visible = showPages
        End If
        If mainRibbon.TotalPageCategory.GetPageByText("Page Layout") IsNot Nothing Then
            mainRibbon.TotalPageCategory.GetPageByText("Page Layout").Visible = showPages
        End If
        If mainRibbon.TotalPageCategory.GetPageByText("Letters") IsNot Nothing Then
            mainRibbon.TotalPageCategory.GetPageByText("Letters").Visible = showPages
        End If
    End Sub

#End Region


    Private Sub bciShowTheBorders_CheckedChanged(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles _
        bciShowTheBorders.CheckedChanged
        ' As with the spell-check toggle, Tag holds the enabled icon.
        If CType(sender, BarCheckItem).Checked Then
            bciShowTheBorders.Glyph = CType(bciShowTheBorders.Tag, Image)
        Else
            bciShowTheBorders.Glyph = bciShowTheBorders.GlyphDisabled
        End If
        ' The frames are redrawn and the label template is saved only once a template is loaded;
        ' before that, only the icon changes.
        If TemplateLoaded Then
            DrawLabelFrames()
            SaveLabelTemplate(False, True)
        End If
    End Sub

    Private Sub btnSaveToClientRecord_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles _
        btnSaveToClientRecord.ItemClick
        FileSaveToClientRecord()
    End Sub

#Region "Class LabelTemplateFile"

    ''' <summary>
    ''' One row of the label template lookup. Name, FilePath and ID are filled from the template
    ''' table's Report, ReportPath and ID columns.
    ''' </summary>
    Public Class LabelTemplateFile

        Public Sub New(ByVal iD As String, ByVal filePath As String, ByVal name As String)
            _iD = iD
            _filePath = filePath
            _name = name
        End Sub

        Private _name As String
        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
            End Set
        End Property

        Private _filePath As String
        Public Property FilePath() As String
            Get
                Return _filePath
            End Get
            Set(ByVal value As String)
                _filePath = value
            End Set
        End Property

        Private _iD As String
        ''' <summary>
        ''' The XPO Key attribute with False marks ID as the key without automatic value generation.
        ''' </summary>
        <Key(False)> _
        Public Property ID() As String
            Get
                Return _iD
            End Get
            Set(ByVal value As String)
                _iD = value
            End Set
        End Property
    End Class

#End Region

#Region "Custom Command Classes"
    ''see: Implementing Custom Commands in the DXPrint Example
    Public Class CustomRichEditCommandFactoryService
        Implements IRichEditCommandFactoryService

        ''' <summary>
        ''' The control's original factory; any command this class does not replace is created by
        ''' it.
        ''' </summary>
        Private ReadOnly service As IRichEditCommandFactoryService
        Private ReadOnly control As DevExpress.XtraRichEdit.RichEditControl
        ''' <summary>
        ''' Both delegates are passed on to every print command this factory creates. The
        ''' two-argument constructor leaves them Nothing.
        ''' </summary>
        Private SaveAfterPrintDelegate As SaveAfterPrint
        Private CheckedClientSelectionDelegate As CheckedClientSelection

        ''' <summary>
        ''' Guard rejects a Nothing control or service before either is stored.
        ''' </summary>
        Public Sub New(ByVal control As DevExpress.XtraRichEdit.RichEditControl, ByVal service As IRichEditCommandFactoryService)
            Guard.ArgumentNotNull(control, "control")
            Guard.ArgumentNotNull(service, "service")
            Me.control = control
            Me.service = service
        End Sub

        ''' <summary>
        ''' The print commands call both delegates after printing, so this is the constructor for
        ''' controls where Print, Print Preview or Quick Print can run.
        ''' </summary>
        Public Sub New(ByVal control As DevExpress.XtraRichEdit.RichEditControl, ByVal service As IRichEditCommandFactoryService, ByVal savePrompter As SaveAfterPrint, ByVal clientSelectionChecker As CheckedClientSelection)
            Me.New(control, service)
            SaveAfterPrintDelegate = savePrompter
            CheckedClientSelectionDelegate = clientSelectionChecker
        End Sub

        ''' <summary>
        ''' Seven command ids are intercepted: Save, Save As, Open and New get no-op commands, and
        ''' the three print commands get versions that can prompt for a save. Every other id is
        ''' created by the original service.
        ''' </summary>
        Public Function CreateCommand(ByVal id As RichEditCommandId) As RichEditCommand Implements IRichEditCommandFactoryService.CreateCommand
            Select Case id
                Case RichEditCommandId.FileSave
                    Return New CustomSaveDocumentCommand(control)
                Case RichEditCommandId.FileSaveAs
                    Return New CustomSaveAsDocumentCommand(control)
                Case RichEditCommandId.FileOpen
                    Return New CustomLoadDocumentCommand(control)
                Case RichEditCommandId.FileNew
                    Return New CustomNewDocumentCommand(control)
                Case RichEditCommandId.Print
                    Return New CustomPrintCommand(control, SaveAfterPrintDelegate, CheckedClientSelectionDelegate)
                Case RichEditCommandId.PrintPreview
                    Return New CustomPrintPreviewCommand(control, SaveAfterPrintDelegate, CheckedClientSelectionDelegate)
                Case RichEditCommandId.QuickPrint
                    Return New CustomQuickPrintCommand(control, SaveAfterPrintDelegate, CheckedClientSelectionDelegate)
            End Select
            Return service.CreateCommand(id)
        End Function
    End Class

    Public Class CustomSaveDocumentCommand
        Inherits SaveDocumentCommand

        Public Sub New(ByVal control As IRichEditControl)
            MyBase.New(control)
        End Sub

        ''' <summary>
        ''' The empty override means running the control's built-in Save does nothing; saving is
        ''' done by the form's own ribbon buttons.
        ''' </summary>
        Protected Overrides Sub ExecuteCore()
        End Sub
    End Class

    Public Class CustomSaveAsDocumentCommand
        Inherits SaveDocumentAsCommand

        Public Sub New(ByVal control As IRichEditControl)
            MyBase.New(control)
        End Sub

        ''' <summary>
        ''' Empty override: the built-in Save As command shows no dialog and writes nothing.
        ''' </summary>
        Protected Overrides Sub ExecuteCore()
        End Sub
    End Class

    Public Class CustomLoadDocumentCommand
        Inherits LoadDocumentCommand

        Public Sub New(ByVal control As IRichEditControl)
            MyBase.New(control)
        End Sub

        ''' <summary>
        ''' Empty override: the built-in Open command loads nothing.
        ''' </summary>
        Protected Overrides Sub ExecuteCore()
        End Sub
    End Class

    Public Class CustomNewDocumentCommand
        Inherits CreateEmptyDocumentCommand

        Public Sub New(ByVal control As IRichEditControl)
            MyBase.New(control)
        End Sub

        ''' <summary>
        ''' Empty override: the built-in New command leaves the current document in place.
        ''' </summary>
        Protected Overrides Sub ExecuteCore()
        End Sub
    End Class

    Public Class CustomPrintCommand
        Inherits PrintCommand

        Private SavePromptDelegate As SaveAfterPrint
        Private CheckedClientSelectionDelegate As CheckedClientSelection

        Public Sub New(ByVal control As IRichEditControl, ByVal savePrompter As SaveAfterPrint, ByVal clientSelectionChecker As CheckedClientSelection)
            MyBase.New(control)
            SavePromptDelegate = savePrompter
            CheckedClientSelectionDelegate = clientSelectionChecker
        End Sub

        ''' <summary>
        ''' Printing happens first through the base command. The save prompt runs only when the
        ''' client-check delegate returns True, so with no client selected the user is not asked.
        ''' </summary>
        Protected Overrides Sub ExecuteCore()
            MyBase.ExecuteCore()

            If CheckedClientSelectionDelegate.Invoke Then
                SavePromptDelegate.Invoke()
            End If
        End Sub
    End Class

    Public Class CustomPrintPreviewCommand
        Inherits PrintPreviewCommand

        Private SavePromptDelegate As SaveAfterPrint
        Private CheckedClientSelectionDelegate As CheckedClientSelection
        ''' <summary>
        ''' The same control object stored as IPrintable, which CustomPrintPreviewForm needs to
        ''' build its print document.
        ''' </summary>
        Private PrintableControl As IPrintable

        Public Sub New(ByVal control As IRichEditControl, ByVal savePrompter As SaveAfterPrint, ByVal clientSelectionChecker As CheckedClientSelection)
            MyBase.New(control)
            SavePromptDelegate = savePrompter
            CheckedClientSelectionDelegate = clientSelectionChecker
            PrintableControl = control
        End Sub

        ''' <summary>
        ''' The base preview is replaced entirely by CustomPrintPreviewForm, and the form is shown
        ''' modally with no owner.
        ''' </summary>
        Protected Overrides Sub ExecuteCore()
            Dim printForm As CustomPrintPreviewForm = New CustomPrintPreviewForm(PrintableControl, SavePromptDelegate, CheckedClientSelectionDelegate)
            printForm.ShowDialog()
        End Sub
    End Class

    ''' <summary>
    ''' Print preview of the letter. When it is printed from the preview, the save prompt follows
    ''' if a client is selected, as after the Print command.
    ''' </summary>
    Public Class CustomPrintPreviewForm
        Inherits DevExpress.XtraRichEdit.RichEditPrintPreviewForm

        Private SavePromptDelegate As SaveAfterPrint
        Private CheckedClientSelectionDelegate As CheckedClientSelection

        Public Sub New(ByVal printable As IPrintable, ByVal savePrompter As SaveAfterPrint, ByVal clientSelectionChecker As CheckedClientSelection)
            SavePromptDelegate = savePrompter
            CheckedClientSelectionDelegate = clientSelectionChecker
            ' The printable must be a RichEditControl, because the cast is needed to create the
            ' print document from it.
            Document = CType(printable, DevExpress.XtraRichEdit.RichEditControl).CreatePrintDocument()
            AddHandler Document.EndPrint, AddressOf Document_EndPrint
        End Sub

        Private Sub Document_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
            ' EndPrint also fires when the preview pages are generated, with PrintToPreview as the
            ' action. Excluding that action means only an actual print or print to file can lead
            ' to the save prompt.
            If e.PrintAction <> System.Drawing.Printing.PrintAction.PrintToPreview AndAlso CheckedClientSelectionDelegate.Invoke Then
                SavePromptDelegate.Invoke()
            End If
        End Sub
    End Class

    Partial Public Class CustomQuickPrintCommand
        Inherits QuickPrintCommand

        ''' <summary>
        ''' Same pair as in CustomPrintCommand: the save prompt and the client-selected check.
        ''' </summary>
        Private SavePromptDelegate As SaveAfterPrint
        Private CheckedClientSelectionDelegate As CheckedClientSelection
    End Class
#End Region

#Region "Save to Record v Desktop"
#Region "ClientRecord"

    ''' <summary>
    ''' Requires a selected client. A document with no file name, or one stored outside this
    ''' client's folder, goes through the LetterSave dialog. A modified document already in the
    ''' client's folder can be overwritten in place, and an unmodified one is left as is.
    ''' </summary>
    Public Sub FileSaveToClientRecord() Implements ITemplateEditorTX.FileSaveToClientRecord
        If ClientGUID.Equals(Guid.Empty) Then
            XtraMessageBox.Show("Please select a Client before proceeding", "No Client Selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim currFileName As String = RichEditControl.Options.DocumentSaveOptions.CurrentFileName
        ' An empty CurrentFileName means the document has never been saved or loaded from a file.
        If currFileName.Equals(String.Empty) Then
            Using SaveLetter As New LetterSave(ClientGUID, SelectedTemplate, ApplicationEnums.DocumentType.none)
            If SaveLetter.ShowDialog = Windows.Forms.DialogResult.OK Then
                SaveToClientRecord(SaveLetter)
                Exit Sub
            Else
                Exit Sub
            End If
            End Using
        Else
            ' Membership in the client record is judged by the GUID appearing anywhere in the
            ' path. For example, a path like "...\<client guid>\Reply.docx" counts as in the
            ' record.
            Dim isInClientRecord As Boolean = currFileName.Contains(ClientGUID.ToString)
            If isInClientRecord Then
                If RichEditControl.Modified Then
                    ' Yes overwrites in place, No opens LetterSave for a new name, and Cancel does
                    ' nothing.
                    Dim answer As DialogResult = XtraMessageBox.Show("Overwrite existing file?", "File Exists", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    If answer = Windows.Forms.DialogResult.Yes Then
                        ' The file keeps its own format, chosen from its extension, and the
                        ' title's modified mark is cleared by hand.
                        RichEditControl.SaveDocument(currFileName, GetDocFormat(currFileName))
                        Text = Replace(Me.Text, "*", "")
                    ElseIf answer = Windows.Forms.DialogResult.No Then
                        Using SaveLetter As New LetterSave(ClientGUID, SelectedTemplate, ApplicationEnums.DocumentType.none)
                        If SaveLetter.ShowDialog = Windows.Forms.DialogResult.OK Then
                            SaveToClientRecord(SaveLetter)
                            Exit Sub
                        End If
                        End Using
                    End If
                End If
            Else
                Using SaveLetter As New LetterSave(ClientGUID, SelectedTemplate, ApplicationEnums.DocumentType.none)
                If SaveLetter.ShowDialog = Windows.Forms.DialogResult.OK Then
                    SaveToClientRecord(SaveLetter)
                    Exit Sub
                Else
                    Exit Sub
                End If
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps a file extension, case-insensitively, to a DevExpress format. ".pdf" maps to Undefined,
    ''' which callers read as "export to PDF", and any unknown extension falls back to OpenXml. For
    ''' example, "Letter.RTF" gives Rtf and "notes.txt" gives OpenXml.
    ''' </summary>
    Private Function GetDocFormat(ByVal currFileName As String) As DocumentFormat
        ' GetFileInfo only parses the path here, so the file does not have to exist yet.
        Select Case My.Computer.FileSystem.GetFileInfo(currFileName).Extension.ToLower
            Case ".doc"
                Return DocumentFormat.Doc
            Case ".pdf"
                Return DocumentFormat.Undefined
            Case ".docx"
                Return DocumentFormat.OpenXml
            Case ".rtf"
                Return DocumentFormat.Rtf
            Case Else
                Return DocumentFormat.OpenXml
        End Select
    End Function
#End Region
#Region "Save To Computer"

    ''' <summary>
    ''' Always ends in the Save As dialog; only the suggested name, type and folder change.
    ''' Documents from the client record get no suggested name, so the client's copy is not
    ''' overwritten from here.
    ''' </summary>
    Public Sub FileSaveToComputer() Implements ITemplateEditorTX.FileSaveToComputer
        Dim currFileName As String = RichEditControl.Options.DocumentSaveOptions.CurrentFileName
        If currFileName.Equals(String.Empty) Then
            'new document
            CallFileSaveAs("", My.MyApplication.LANNEVEL.PreferredDocType, My.MyApplication.LANNEVEL.DefaultFileSaveLocation)
            Exit Sub
        Else
            Dim isInClientRecord As Boolean = currFileName.Contains(ClientGUID.ToString)
            If Not isInClientRecord Then
                ' A document under the temp folder, such as the DOCX copy made for a PDF export,
                ' is offered under the same file name in LastUsedFolder instead of in temp.
                If currFileName.Contains(My.Computer.FileSystem.SpecialDirectories.Temp) Then
                    ' The extension without its dot becomes the dialog's default, so ".docx"
                    ' becomes "docx" and selects the matching filter.
                    CallFileSaveAs(Path.Combine(LastUsedFolder, Path.GetFileName(currFileName)), Replace(My.Computer.FileSystem.GetFileInfo(currFileName).Extension, ".", ""), My.MyApplication.LANNEVEL.DefaultFileSaveLocation)
                Else
                    CallFileSaveAs(currFileName, Replace(My.Computer.FileSystem.GetFileInfo(currFileName).Extension, ".", ""), My.Computer.FileSystem.GetFileInfo(currFileName).DirectoryName)
                End If
            Else
                CallFileSaveAs("", My.MyApplication.LANNEVEL.PreferredDocType, My.MyApplication.LANNEVEL.DefaultFileSaveLocation)
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the save dialog with the filter matching defaultExt and writes the chosen file,
    ''' exporting to PDF through a temp DOCX copy. It then stores the folder in the registry and
    ''' reloads the document.
    ''' </summary>
    Private Sub CallFileSaveAs(ByVal currFileName As String, ByVal defaultExt As String, ByVal initialFolder As String)
        'select an approriate filter
        Using sf As New SaveFileDialog
        With sf
            .Title = "Save document..."
            .AddExtension = True
            .FileName = currFileName
            .InitialDirectory = initialFolder
            .DefaultExt = defaultExt
            .Filter = "Word Document (*.docx)|*.docx|Word 97-2003 (*.doc)|*.doc|PDF (*.pdf)|*.pdf|Rich Text Format (*.rtf)|*.rtf"
            ' FilterIndex is 1-based and follows the order of the Filter string; an unlisted
            ' extension leaves the dialog's default filter selected.
            Select Case defaultExt
                Case "docx" : .FilterIndex = 1
                Case "doc" : .FilterIndex = 2
                Case "pdf" : .FilterIndex = 3
                Case "rtf" : .FilterIndex = 4
            End Select
            Dim res As DialogResult = .ShowDialog
            If res = Windows.Forms.DialogResult.OK Then
                'test if its a pdf and call this
                If String.IsNullOrEmpty(.FileName) Then Exit Sub
                ' Undefined is GetDocFormat's marker for a ".pdf" name.
                If GetDocFormat(.FileName) = DocumentFormat.Undefined Then
                    'config richedit to use docx to create the pdf
                    RichEditControl.Options.DocumentSaveOptions.CurrentFileName = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, String.Format("{0}.docx", Path.GetFileNameWithoutExtension(.FileName)))
                    RichEditControl.Options.DocumentSaveOptions.DefaultFileName = ""
                    ' The DOCX must be written first, because the PDF export depends on a document
                    ' already saved in the control's own format; that is what the matching step in
                    ' SaveToClientRecord notes.
                    RichEditControl.SaveDocument(RichEditControl.Options.DocumentSaveOptions.CurrentFileName, DocumentFormat.OpenXml)
                    RichEditControl.ExportToPdf(.FileName)
                    Dim diag As DialogResult = XtraMessageBox.Show("Open PDF now?", "Preview", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If diag = Windows.Forms.DialogResult.Yes Then
                        Process.Start(.FileName)
                    End If
                Else
                    RichEditControl.SaveDocument(.FileName, GetDocFormat(.FileName))
                End If
                ' The folder of the chosen file is kept under the current user's registry key as
                ' LastUsedFolder.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\symeLin\vellaLix", "LastUsedFolder", My.Computer.FileSystem.GetFileInfo(.FileName).DirectoryName)
                ' The reload uses CurrentFileName, which after a PDF export is the temp DOCX
                ' rather than the PDF, so a later save to computer takes the temp-folder branch.
                LoadFileMain(RichEditControl.Options.DocumentSaveOptions.CurrentFileName, False, False)
            End If
        End With
        End Using
    End Sub

#End Region

    ''' <summary>
    ''' Writes the letter into the client's own subfolder of local document storage, named by the
    ''' client GUID, then reloads it. The file name is the dialog's SaveAsFileName plus its type
    ''' extension, for example "Reply" plus ".pdf".
    ''' </summary>
    Private Sub SaveToClientRecord(ByVal fSave As LetterSave)

        Dim clientFolder As String = Path.Combine(Config.getDocumentStorageLocal, ClientGUID.ToString)
        Dim filePath As String = Path.Combine(clientFolder, fSave.SaveAsFileName & fSave.DocumentTypeExtension)
        ' The client folder is created on first use.
        If My.Computer.FileSystem.DirectoryExists(clientFolder) = False Then My.Computer.FileSystem.CreateDirectory(clientFolder)
        ' A PDF first goes through a temp DOCX with the same base name, as in CallFileSaveAs, and
        ' is then exported into the client folder.
        If fSave.DocumentType = ApplicationEnums.DocumentType.pdf Then
            RichEditControl.Options.DocumentSaveOptions.CurrentFileName = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, String.Format("{0}.docx", fSave.SaveAsFileName))
            RichEditControl.Options.DocumentSaveOptions.DefaultFileName = ""
            RichEditControl.SaveDocument(RichEditControl.Options.DocumentSaveOptions.CurrentFileName, DocumentFormat.OpenXml)   'DevExpress has a bug where it wont save as a pdf without a pre-saved document in ITS own format
            ' An existing PDF of that name gives Yes to overwrite, No to pick another name in a
            ' new PDF LetterSave dialog, and Cancel to stop.
            If My.Computer.FileSystem.FileExists(filePath) Then
                Dim answer As DialogResult = XtraMessageBox.Show("Overwrite existing file?", "File Exists", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If answer = Windows.Forms.DialogResult.Yes Then
                    RichEditControl.ExportToPdf(filePath)
                ElseIf answer = Windows.Forms.DialogResult.No Then
                    Using SaveLetter As New LetterSave(ClientGUID, SelectedTemplate, ApplicationEnums.DocumentType.pdf)
                    If SaveLetter.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' The nested call does its own export, prompt and reload, so this call
                        ' exits right after it to avoid doing them twice.
                        SaveToClientRecord(SaveLetter)
                    End If
                    End Using
                    Exit Sub
                Else
                    Exit Sub
                End If
            Else
                RichEditControl.ExportToPdf(filePath)
                ' RecordLetterSent runs for a newly created PDF; the overwrite branch above does
                ' not call it.
                RecordLetterSent("pdf", filePath)
            End If
            Dim diag As DialogResult = XtraMessageBox.Show("Open PDF now?", "Preview", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If diag = Windows.Forms.DialogResult.Yes Then
                Process.Start(filePath)
            End If
        Else
            ' For Word and RTF formats the target file becomes CurrentFileName directly, so the
            ' reload below opens the saved file itself.
            RichEditControl.Options.DocumentSaveOptions.CurrentFileName = filePath
            RichEditControl.Options.DocumentSaveOptions.DefaultFileName = ""
            RichEditControl.SaveDocument(filePath, fSave.DXDocFormat)
            ' Path.GetExtension keeps the leading dot, so the type passed here looks like ".docx".
            RecordLetterSent(Path.GetExtension(filePath), filePath)
        End If
        ' After a PDF save this reloads the temp DOCX, because CurrentFileName still points to it;
        ' after any other save it reloads the file just written.
        LoadFileMain(RichEditControl.Options.DocumentSaveOptions.CurrentFileName, False, False)
    End Sub
#End Region

    Private Sub btnSaveToComputer_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles _
        btnSaveToComputer.ItemClick
        FileSaveToComputer()
    End Sub


End Class
