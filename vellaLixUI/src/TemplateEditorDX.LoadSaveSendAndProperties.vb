' Drives the letter editor form: it loads templates or saved letters into the rich edit control,
' fills bracketed placeholders with client data, saves or exports the document, e-mails it and
' sends it through secure messaging. LoadTemplate resolves a template file and passes it to
' LoadFileMain, which can first offer to save pending changes through
' SaveDocumentWithVerification, then loads the file and normalises the first section's page size.
' The template, client and appointment dropdowns form a cascade: choosing a template enables the
' client list, and choosing a client asks the presenter for that client's appointments. The
' selected client GUID gates recording, printing, e-mailing and secure sending.
Imports vellaLix.MPPresenter
Imports System.IO
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo
Imports DevExpress.Services
Imports System.Drawing.Printing
Imports DevExpress.Utils

Partial Public Class TemplateEditorDX
    Inherits DevExpress.XtraEditors.XtraForm
    Implements ITemplateEditorTX

#Region "Local Variables/Constants and Private Instance Variables"
    ''' <summary>
    ''' Source of client data, the benefit type, letter recording, e-mail sending and the
    ''' secure-send lookups used throughout this form.
    ''' </summary>
    Private presenter As TemplateEditorDXPresenter

    ''' <summary>
    ''' Set from the appointments dropdown handler; Guid.Empty when no appointment is chosen.
    ''' </summary>
    Private _appointmentGUID As Guid    'Used to record when this letter is associated with an appointment
    ''' <summary>
    ''' Only stored and returned through LetterDataSource.
    ''' </summary>
    Private _letterDataSource As String
    ''' <summary>
    ''' Wraps the control's own mouse handler service; it is created in Load, and only when that
    ''' service exists.
    ''' </summary>
    Private newMouseHandler As LetterEditorCustomMouseHandlerService
    ''' <summary>
    ''' Full path of the last attachment SendEmail wrote to the temp folder. It is cleared at the
    ''' start of each send and exposed as FileAttachment.
    ''' </summary>
    Private _fileAttachment As String
    ''' <summary>
    ''' Name of the chosen template, used for the window title, the e-mail dialog and the name of
    ''' the RTF file attached during secure sending.
    ''' </summary>
    Private _selectedTemplate As String
    Private _clientGUID As Guid
    ''' <summary>
    ''' Subject from the last confirmed e-mail dialog, exposed as EmailSubject and also the basis of
    ''' the attachment file name.
    ''' </summary>
    Private _eMailSubject As String
    ''' <summary>
    ''' Addresses for the last e-mail, exposed as Recipients; the client's own addresses come first
    ''' when sending to the client is allowed.
    ''' </summary>
    Private _recipients As String()
#End Region

#Region "Instance Properties"

#End Region

#Region "Events handling the Document"

#Region "Letter Template specific Macro Functions"

#Region "Template Data Population (Contact Details etc)"
    ''' <summary>
    ''' Fills "(BenefitType)" placeholders with the presenter's benefit type, or "No Benefit Type
    ''' Selected" when it is empty. Nothing is replaced unless the backward search finds one before
    ''' the caret.
    ''' </summary>
    Private Sub ProcessBenefitType()
        Dim ResultString As String = ""
        Dim SearchString As String = "(BenefitType)"
        ' The caret position bounds the search, so only the text from the document start up to the
        ' caret is searched, backwards.
        Dim selection As int32 = Document.Selection.Start.ToInt
        Dim searchLimits As DocumentRange = Document.CreateRange(0, selection)
        Dim res As ISearchResult = Document.StartSearch(SearchString, SearchOptions.WholeWord, SearchDirection.Backward, searchLimits)

        ' A single hit is enough to go ahead; the hit itself is not what gets replaced.
        If res.FindNext() Then
            'if ProcessClientData doesn't find anything to process, then we don't replace anything in the SubDocument
            Dim ReplacementInDocument As Int32 = 0
            Dim BenefitType As String = presenter.GetBenefitType
            If BenefitType.Length = 0 Then
                ResultString = "No Benefit Type Selected"
            Else
                ResultString = BenefitType
            End If
            ' ReplaceAll covers the whole document, so once one placeholder is found before the
            ' caret, those after it are filled too. Example: an empty benefit type puts "No
            ' Benefit Type Selected" in place of every whole-word "(BenefitType)".
            ReplacementInDocument = Document.ReplaceAll(SearchString, ResultString, SearchOptions.WholeWord)
        End If
    End Sub

    ''' <summary>
    ''' Takes a SINGLE row of data from the ClientDB and pumps the entire recordset ..
    ''' </summary>
    ''' <param name="TableName"></param>
    ''' <remarks></remarks>
    Private Sub ProcessClientData(ByVal TableName As String)
        Dim ResultString As String = ""
        ' The placeholder is the split form of the table name in round brackets, the same
        ' bracketed form the field lists insert on double-click.
        Dim SearchString As String = "(" & presenter.SplitCamelCase(TableName) & ")"
        Dim selection As Int32 = 0
        ' Unlike ProcessBenefitType, this search covers the whole document rather than stopping at
        ' the caret.
        Dim searchLimits As DocumentRange = Document.CreateRange(0, Document.Text.Length)
        Dim res As ISearchResult = Document.StartSearch(SearchString, SearchOptions.WholeWord, SearchDirection.Backward, searchLimits)

        If res IsNot Nothing Then
            ' Each pass replaces the current hit, so the loop walks backwards through every
            ' placeholder, and the data is fetched again for each one.
            While res.FindNext()
                Dim GridStyleID As Int32 = 0
                Dim dvData As XPView = Nothing

                ' Only these five table names have data behind them; any other name leaves the
                ' loop at its first hit, so its placeholders stay as typed.
                Select Case TableName
                    Case "MedicalConditionsAll"
                        dvData = presenter.GetClientMedicalConditions
                        GridStyleID = 100
                    Case "MedicationsAll"
                        dvData = presenter.GetClientMedications
                        GridStyleID = 101
                    Case "Supplements"
                        dvData = presenter.GetClientSupplements
                        GridStyleID = 102
                    Case "MedicalConditionsCurrent"
                        dvData = presenter.GetClientMedicalConditionsCurrent
                        GridStyleID = 103
                    Case "MedicationsCurrent"
                        dvData = presenter.GetClientMedicationsCurrent
                        GridStyleID = 104
                    Case Else
                        'StOP this nonsense
                        Exit While
                End Select

                ' An empty view becomes a "No ... Selected" message built from the split table
                ' name instead of an empty table.
                If dvData.Count = 0 Then
                    Document.Replace(res.CurrentResult, String.Format("No {0} Selected", presenter.SplitCamelCase(TableName)))
                Else
                    ' LetterEditorDataListCommaDelimited is given the control, the data and the
                    ' range of the hit, and its CreateTable result replaces the placeholder.
                    Dim ldc As New LetterEditorDataListCommaDelimited(presenter.SplitCamelCase(TableName), Me.RichEditControl, dvData, res.CurrentResult)
                    Document.Replace(res.CurrentResult, ldc.CreateTable)
                End If
            End While
        End If
    End Sub
#End Region

#Region "Documents - Printing and Creation"
    ''' <summary>
    ''' Records the letter as sent via the 
    ''' </summary>
    ''' <param name="documentType"></param>
    ''' <param name="FileName"></param>
    ''' <returns>The contents of the document extracted/created via the DocumentType and FileName</returns>
    ''' <remarks>
    ''' Phantom Save (not CTRL-S) to the database with respect to the RECORD on the DATABASE ONLY
    ''' Save the File contents as ContentType into the DOCUMENTS table.
    ''' 
    ''' </remarks>
    Protected Function RecordLetterSent(ByVal documentType As String, ByVal FileName As String) As String
        ' In VB a Guid compared with Nothing is compared with its default, Guid.Empty, so both
        ' tests catch an unset client; then nothing is recorded and an empty string comes back.
        If Me.ClientGUID = Nothing OrElse Me.ClientGUID = Guid.Empty Then
            Return String.Empty
        Else
            ' The presenter's return value is passed straight back to the caller.
            Return presenter.RecordLetterSent(Me.ClientGUID, FileName, documentType)
        End If
    End Function

    ''' <summary>
    ''' All printing functions get Data for printing / previewing in the same manner.  This function is a simple proxy to determine
    ''' if a ClientGUID is selected, then gets the data, then calls MergeDoc.
    ''' </summary>
    ''' <param name="PrintDoc">The PrintDocument that represents the printing object</param>
    Private Sub PreparePrinting(ByRef PrintDoc As PrintDocument, ByRef shouldReturn As Boolean)
        ' Callers check shouldReturn after the call: True means no client was chosen and PrintDoc
        ' was left as it came in.
        shouldReturn = False

        'No Client Selected
        If Me.ClientGUID = Guid.Empty Then
            XtraMessageBox.Show("Please select a Client before continuing", "Client not selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            shouldReturn = True
            Exit Sub
        End If

        'Get the Letter Data:
        presenter.GetLetterData()
        ' MergeDoc runs only after the presenter has fetched the letter data, and its result
        ' reaches the caller's PrintDoc through ByRef.
        PrintDoc = MergeDoc()
    End Sub

#End Region

#End Region

#End Region

    ''' <summary>
    ''' Holds the same value the appointment dropdown sets; writing it here does not move the
    ''' dropdown.
    ''' </summary>
    Public Property AppointmentGUID() As Guid Implements ITemplateEditorTX.AppointmentGUID
        Get
            Return Me._appointmentGUID
        End Get
        Set(ByVal value As Guid)
            Me._appointmentGUID = value
        End Set
    End Property

    ''' <summary>
    ''' Called once from Load: turns on both toolbar toggles and configures the spell checker to
    ''' check as the user types.
    ''' </summary>
    Private Sub LoadEditorDictionaries()
        SpellChecker1.UseSharedDictionaries = True

        'Get the three state images: BarCheckItem to its tags
        Me.bciCheckAsTyped.Tag = Me.bciCheckAsTyped.Glyph
        Me.bciShowTheBorders.Tag = Me.bciShowTheBorders.Glyph

        ' Both toggles start checked, matching the as-you-type mode set below.
        Me.bciCheckAsTyped.Checked = True
        Me.bciShowTheBorders.Checked = True

        ' Set the spell check option to check as you type
        SpellChecker1.SpellCheckMode = DevExpress.XtraSpellChecker.SpellCheckMode.AsYouType

        ' Specify the control whose context menu is handled by the SpellChecker 
        SpellChecker1.ParentContainer = Me

        ' Set the culture to Australian English 
        SpellChecker1.Culture = New Globalization.CultureInfo("en-AU")

        ' Check selected text first 
        SpellChecker1.OptionsSpelling.CheckSelectedTextFirst = DefaultBoolean.True

        ' Use a standard spell check form view
        SpellChecker1.SpellingFormType = DevExpress.XtraSpellChecker.SpellingFormType.Outlook

        ' Check all controls on the same container
        SpellChecker1.CheckAsYouTypeOptions.CheckControlsInParentContainer = True

        ' Show a spell check form when spell check is completes and no errors are found. 
        SpellChecker1.CheckAsYouTypeOptions.ShowSpellCheckForm = True

        ' markup word with a specific style
        SpellChecker1.CheckAsYouTypeOptions.UnderlineStyle = DevExpress.XtraSpellChecker.UnderlineStyle.WavyLine

    End Sub


    ''' <summary>
    ''' Runs once when the form loads: swaps in the custom mouse handler, sets which send buttons
    ''' can be used, configures spelling and only then attaches the template dropdown handler.
    ''' </summary>
    Private Sub TemplateEditorDX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetService returns Nothing when the control has no mouse handler registered, and then
        ' the control keeps its default handling.
        Dim service As IMouseHandlerService = DirectCast(RichEditControl.GetService(GetType(IMouseHandlerService)), IMouseHandlerService)
        If service IsNot Nothing Then
            newMouseHandler = New LetterEditorCustomMouseHandlerService(RichEditControl, service, False)
            ' The existing registration is removed before the new one is added, so the control
            ' holds only the wrapper, which was built around the service it replaces.
            RichEditControl.RemoveService(GetType(IMouseHandlerService))
            RichEditControl.AddService(GetType(IMouseHandlerService), newMouseHandler)
        End If

        ' Both e-mail buttons end up enabled and the attachment button shown, whatever state the
        ' designer left them in.
        Me.btnEmail.Enabled = True
        Me.btnEmailAsAttachment.Enabled = True
        Me.btnEmailAsAttachment.Visibility = BarItemVisibility.Always

        ' Secure sending is disabled only when all three providers are inactive; any one active
        ' provider keeps the button usable.
        If Not My.Application.LANNEVEL.ReferralNetActive AndAlso _
           Not My.Application.LANNEVEL.ArgusActive AndAlso _
           Not My.Application.LANNEVEL.MedicalObjectsActive Then Me.btnSendSecurely.Enabled = False

        LoadEditorDictionaries()

        ' Attached here rather than with Handles, so dropdown changes made before the form has
        ' loaded do not reach the handler.
        AddHandler ddTemplatesContainer.EditValueChanged, AddressOf ddTemplatesContainer_EditValueChanged

    End Sub

    ''' <summary>
    ''' Writes an empty .docx beside the requested path, whatever extension that path had, and
    ''' leaves the empty document in the control. Example: Templates\Blank.rtf produces
    ''' Templates\Blank.docx.
    ''' </summary>
    Private Sub CreateBlankTemplateFile(ByVal DocumentFile As String)
        'Blank template file, Lets create it (Otherwise we can't *save as* it to location and load it correctly.
        RichEditControl.CreateNewDocument()
        RichEditControl.SaveDocument(Path.Combine(Path.GetDirectoryName(DocumentFile), Path.GetFileNameWithoutExtension(DocumentFile) & ".docx"), DocumentFormat.OpenXml)
    End Sub

    'LoadFileMain now handles *ALL* file loading
    Public Sub LoadFileMain(ByVal filename As String, ByVal IsTemplate As Boolean, ByVal RequireSavePrompt As Boolean)
        ' Shorthand for loading anything that is not a new label template.
        LoadFileMain(filename, IsTemplate, RequireSavePrompt, False)
    End Sub
    ''' <summary>
    ''' Load the selected File
    ''' </summary>
    ''' <param name="filename"></param>
    ''' <param name="IsTemplate"></param>
    ''' <param name="RequireSavePrompt">When loading a template from LOADLETTER, We need to wait as prompting a late bound message box does not work
    ''' so we test RequireSavePrompt after loadfilemain from the template ...</param>
    ''' <remarks>
    ''' Fix for "New" being based on "Label.Docx"
    ''' Modified to check for LABEL TEMPLATES (which are not denoted as such, so we test for Document Template name of "Label"
    ''' </remarks>
    Public Sub LoadFileMain(ByVal filename As String, ByVal IsTemplate As Boolean, ByVal RequireSavePrompt As Boolean, ByVal IsNewLabelTemplate As Boolean)
        ' Cancel on the save prompt aborts the load and keeps the current document; Yes, No or
        ' None let the load go ahead.
        If RequireSavePrompt Then
            If SaveDocumentWithVerification(RequireSavePrompt, False) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' With AlreadySaved reset, the next save of the loaded document goes through the Save As
        ' path of SaveDocumentWithVerification.
        AllowChange = False
        AlreadySaved = False

        ' Three cases: a template path, a saved document path, or an empty name.
        If Not filename.Equals("") Then
            If IsTemplate Then
                If File.Exists(filename) Then
                    ' An existing template is opened as a template; when the file does not exist,
                    ' a blank .docx is created and left in the control instead.
                    RichEditControl.LoadDocumentTemplate(filename)
                Else
                    CreateBlankTemplateFile(filename)
                End If

                ' Title rules: any template other than "Blank" shows its name plus " [Untitled]",
                ' so "Blank Label" gives "Blank Label [Untitled]"; "Blank" itself gives "New" or
                ' "New Label".
                If Not Me.SelectedTemplate.Equals("Blank") Then
                    Me.Text = Me.SelectedTemplate & " [Untitled]"
                Else
                    If IsNewLabelTemplate Then
                        Me.Text = "New Label" & " [Untitled]"
                    Else
                        Me.Text = "New" & " [Untitled]"
                    End If

                End If

                'If I have loaded a template as a New Document I want to be prompted to save it 
                RichEditControl.Options.DocumentSaveOptions.CurrentFileName = ""

            Else
                ' A saved letter opens as itself and the title shows its file name.
                RichEditControl.LoadDocument(filename)
                ' Set the document name.
                Me.Text = Path.GetFileName(filename)
            End If
        Else
            ' With no name, the parameterless LoadDocument lets the user pick a file, and the
            ' title comes from whatever file name the control ends up with.
            RichEditControl.LoadDocument()
            ' Set the document name.
            Me.Text = Path.GetFileName(RichEditControl.Options.DocumentSaveOptions.CurrentFileName)
        End If

        ' Every load path leaves the editor writable.
        RichEditControl.ReadOnly = False

        ' Only a brand-new label template gets the wait dialog hidden and a fresh label layout
        ' created; an existing label template passes through unchanged.
        If Me.IsLabelTemplate Or IsNewLabelTemplate Then
            If IsNewLabelTemplate Then
                MainForm.HideNewWaitDialog()
                CreateNewLableTemplateDocument()
            End If
        End If

        ' Page sizes exactly equal to this value are snapped: a matching height gives a 29.7 high,
        ' 21 wide portrait page, and a matching width gives a 21 high, 29.7 wide landscape page.
        If RichEditControl.Document.Sections(0).Page.Height = 29.69330596923828 Then
            RichEditControl.Document.Sections(0).Page.Height = 29.7
            RichEditControl.Document.Sections(0).Page.Width = 21
            RichEditControl.Document.Sections(0).Page.Landscape = False
        End If

        If RichEditControl.Document.Sections(0).Page.Width = 29.69330596923828 Then
            RichEditControl.Document.Sections(0).Page.Width = 29.7
            RichEditControl.Document.Sections(0).Page.Height = 21
            RichEditControl.Document.Sections(0).Page.Landscape = True
        End If

        ' Any page with a side that rounds to 29.7 at one decimal is tagged as A4 without its size
        ' changing. Example: a width of 29.66 rounds to 29.7 and qualifies; 29.64 rounds to 29.6
        ' and does not.
        If Math.Round(RichEditControl.Document.Sections(0).Page.Width, 1) = 29.7 OrElse Math.Round(RichEditControl.Document.Sections(0).Page.Height, 1) = 29.7 Then
            RichEditControl.Document.Sections(0).Page.PaperKind = System.Drawing.Printing.PaperKind.A4
        End If

    End Sub

    ''' <summary>
    ''' Shorthand for loading a template that is not a new label template.
    ''' </summary>
    Public Sub LoadTemplate(ByVal TemplateName As String, ByVal RequireSavePrompt As Boolean)
        LoadTemplate(TemplateName, RequireSavePrompt, False)
    End Sub
    ''' <summary>
    ''' Loads the indicated template from the Templates directory
    ''' </summary>
    ''' <param name="TemplateName">String denoting the name of the file</param>
    ''' <param name="RequireSavePrompt">Does the user need to be asked if they want to save the document?</param>
    ''' <remarks></remarks>
    Public Sub LoadTemplate(ByVal TemplateName As String, ByVal RequireSavePrompt As Boolean, ByVal IsNewLabelTemplate As Boolean)
        ' Nothing means no template was chosen, so nothing happens, not even the wait dialog; an
        ' empty string instead means the Blank template.
        If TemplateName Is Nothing Then Exit Sub

        ' The wait dialog shown here is hidden after LoadFileMain returns, but it may already have
        ' been hidden by the save prompt or by label creation.
        MainForm.ShowNewWaitDialog(String.Format("Creating {0} document...", TemplateName))

        ' Load a file.
        If TemplateName.Equals("") Then
            TemplateName = "Blank"
            If IsNewLabelTemplate Then TemplateName = "Blank Label"
        End If

        'If TemplateLocation is Empty - then set it to UserFiles directory
        If Me.TemplateLocation = String.Empty Then Me.TemplateLocation = My.Application.LANNEVEL.UserFiles

        ' Extensions are tried in the order .docx, .doc, .rtf. The .rtf path is kept even when
        ' that file does not exist, and LoadFileMain then writes a blank .docx instead. Example:
        ' with only Letter.doc present, Letter.docx fails and Letter.doc is used.
        Me.SelectedTemplate = TemplateName
        Me.selectedTemplatePath = Path.Combine(Me.TemplateLocation, String.Format("{0}.docx", TemplateName))
        If Not My.Computer.FileSystem.FileExists(Me.selectedTemplatePath) Then
            'Check for Legacy format
            Me.selectedTemplatePath = Path.Combine(Me.TemplateLocation, String.Format("{0}.doc", TemplateName))
        End If
        If Not My.Computer.FileSystem.FileExists(Me.selectedTemplatePath) Then
            'If NO TEMPLATE (ie the user has selected BLANK from the templates drop down)
            'or Usual Machine translation bug ..
            Me.selectedTemplatePath = Path.Combine(Me.TemplateLocation, String.Format("{0}.rtf", TemplateName))
        End If

        ' Shows the template in the dropdown by looking up its key from the display name; once the
        ' form has loaded, this can raise the dropdown's EditValueChanged handler.
        Me.ddTemplatesContainer.EditValue = Me.ddTemplates.GetKeyValueByDisplayValue(TemplateName)
        LoadFileMain(Me.selectedTemplatePath, True, RequireSavePrompt, IsNewLabelTemplate)
        MainForm.HideNewWaitDialog()
        LoadLabelTemplateDetails()
        RichEditControl.Focus()

    End Sub

    ''' <summary>
    ''' Takes care of "Save As" for Documents ...
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>Only save ONCE if the user selects NO File Name</remarks>
    Private Function SaveDocumentWithVerification(ByVal requireSavePrompt As Boolean, ByVal IsSaveAs As Boolean) As DialogResult
        'Save as Word Documents with Database formatting information
        RichEditControl.Options.DocumentSaveOptions.DefaultFormat = DocumentFormat.OpenXml
        ' Nothing is saved and None is returned unless the control reports changes and the title
        ' carries a "*", or Save As was requested; otherwise the result is Yes, No or Cancel.
        MainForm.HideNewWaitDialog()

        ' Save the document if necessary.
        If (RichEditControl.Modified AndAlso Me.Text.Contains("*")) OrElse IsSaveAs Then
            Dim result As DialogResult

            ' Prompt the user whether to save changes. 
            If requireSavePrompt Then
                ' The "*" is dropped from the title shown in the question.
                result = MessageBox.Show(String.Format("Save changes to {0}?", Me.Text.Replace("*", "")), "Question", MessageBoxButtons.YesNoCancel)
            Else
                'The original file has not been modified, thus the result is "Yes" - Save
                result = Windows.Forms.DialogResult.Yes
            End If

            ' No or Cancel go straight back to the caller without touching any file.
            If result <> Windows.Forms.DialogResult.Yes Then Return result

            'Keep in memory the current filename...
            Dim tmpFileName = RichEditControl.Options.DocumentSaveOptions.CurrentFileName()

            'Has the user indicated they wish to save the current document?
            If result = Windows.Forms.DialogResult.Yes Then
                ' A document that has already been saved once is overwritten in place, unless this
                ' is a Save As.
                If AlreadySaved And Not IsSaveAs Then
                    'The user has selected an existing file to save to, thus overwrite it.
                    If Not String.IsNullOrEmpty(RichEditControl.Options.DocumentSaveOptions.DefaultFileName) Then
                        ' A default name is replaced only when one is already set. The new name is
                        ' the title without " [Untitled]" and "*", with its extension dropped,
                        ' then " Document" and today's date as MMddyyyy in brackets. Example:
                        ' "Referral [Untitled]*" becomes "Referral Document (" plus the date and
                        ' ")".
                        RichEditControl.Options.DocumentSaveOptions.DefaultFileName = String.Format("{0} Document ({1:MMddyyyy})", Path.GetFileNameWithoutExtension(Text.Replace(" [Untitled]", "").Replace("*", "")), System.DateTime.Now)
                    End If
                    RichEditControl.SaveDocument()
                    RichEditControl.Modified = False
                    AllowChange = True
                    AlreadySaved = True
                Else
                    'Actually Load up a file dialog and get the user to refine the file name, and save to a file on the disk...
                    RichEditControl.Options.DocumentSaveOptions.CurrentFileName = ""   'Force the user to Save the document and prompt for a new file name
                    ' The default name becomes the previous file's base name, again only when a
                    ' default name is already set.
                    If Not String.IsNullOrEmpty(RichEditControl.Options.DocumentSaveOptions.DefaultFileName) Then
                        RichEditControl.Options.DocumentSaveOptions.DefaultFileName = Path.GetFileNameWithoutExtension(tmpFileName)
                    End If
                    RichEditControl.SaveDocumentAs()
                End If

                ' An empty file name after the dialog means Save As was cancelled; the name kept
                ' in tmpFileName is put back so the control still points at the earlier file.
                If Not RichEditControl.Options.DocumentSaveOptions.CurrentFileName = "" Then
                    Me.Text = Path.GetFileName(RichEditControl.Options.DocumentSaveOptions.CurrentFileName)
                    RichEditControl.Modified = False
                    AllowChange = True
                    AlreadySaved = True
                Else
                    'The user clicked CANCEL on the Save As Dialog - replace the file name
                    RichEditControl.Options.DocumentSaveOptions.CurrentFileName = tmpFileName
                End If

                ' IsSaveAs is passed by value, so this reset has no effect outside the function.
                IsSaveAs = False
            End If

            Return result
        End If

        Return DialogResult.None
    End Function

#Region "Custom Listboxes - Snippets, Envelope Tables etc"
    ''' <summary>
    ''' Inserts a predefined field on DOUBLE CLICK on the LISTBOX
    ''' </summary>
    ''' <param name="sender">ListboxControl</param>
    ''' <param name="e">Event Args</param>
    ''' <remarks></remarks>
    Private Sub lstInsertFieldsFromLayout_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSnippets.DoubleClick, lstTables.DoubleClick, lstConsultation.DoubleClick, lstAppointment.DoubleClick, lstReferrer.DoubleClick, lstClientHistory.DoubleClick, lstClient.DoubleClick
        ' One handler serves all seven lists, and it does nothing when no row is selected.
        Dim lb As ListBoxControl = CType(sender, ListBoxControl)
        If lb.SelectedIndex > -1 Then
            Dim str As String = ""
            If lb.Equals(lstSnippets) Then
                ' Snippets insert the text in column 2 of the bound row. Every other list inserts
                ' its selected text wrapped in round brackets, the placeholder form the merge
                ' functions search for.
                str = CType(lb.SelectedItem, System.Data.DataRowView)(2)
            Else
                str = "(" + sender.text + ")"
            End If

            ' The inserted text replaces the current selection, or goes in at the caret when
            ' nothing is selected.
            Document.Replace(Me.Document.Selection, str)
            ' Focus returns to the editor so the user can carry on typing.
            RichEditControl.Focus()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Reads and writes the shared LANNEVEL setting rather than a field, so a location set here is
    ''' seen by anything else that reads that setting.
    ''' </summary>
    Private Property TemplateLocation As String Implements ITemplateEditorTX.TemplateLocation
        Get
            Return My.Application.LANNEVEL.TemplateLocation
        End Get
        Set(value As String)
            My.Application.LANNEVEL.TemplateLocation = value
        End Set
    End Property

#Region "Save And Send Options"

#Region "Save to File Options"
    ''' <summary>
    ''' Handles saving the current (or allows saving of Templates (from the Template Manager)
    ''' </summary>
    ''' <param name="DocType">Denotes the document template type to save the docuemnt as.</param>
    ''' <remarks></remarks>
    Private Overloads Sub SaveDocumentToFile(Optional ByVal DocType As MPPresenter.ApplicationEnums.DocumentType = MPPresenter.ApplicationEnums.DocumentType.None)

        ' The LetterSaveOptions dialog supplies the format, the target folder and the file name.
        ' The Using block disposes it on every exit, including the early Exit Sub.
        Using sLD As New LetterSaveOptions(Me.ClientGUID, DocType)

        sLD.StartPosition = FormStartPosition.CenterScreen
        sLD.ShowDialog()

        If sLD.DialogResult = Windows.Forms.DialogResult.OK Then
            If sLD.DocumentType = MPPresenter.ApplicationEnums.DocumentType.None Then Exit Sub 'Just in case some how we got through without checking!

            Dim FilePathAndName As String = ""
            Dim Options As DocumentSaveOptions = New DocumentSaveOptions()

            ' Only saves to Temp are recorded against the client; saves to the Desktop are just
            ' written to disk.
            Select Case sLD.SaveToClientRecord
                Case MPPresenter.ApplicationEnums.ClientDocumentSaveOptions.Temp
                    FilePathAndName = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, sLD.SaveAsFileName)
                Case MPPresenter.ApplicationEnums.ClientDocumentSaveOptions.Desktop
                    FilePathAndName = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Desktop, sLD.SaveAsFileName)
            End Select
            Select Case sLD.DocumentType
                Case MPPresenter.ApplicationEnums.DocumentType.PDF
                    ' The extension is appended unless the typed name already ends with it,
                    ' ignoring case. Example: "Report" becomes "Report.pdf", while "Report.PDF" is
                    ' kept as it is.
                    If Not sLD.SaveAsFileName.ToLower.EndsWith(".pdf") Then
                        FilePathAndName &= ".pdf"
                    End If
                    RichEditControl.ExportToPdf(FilePathAndName)
                    If sLD.SaveToClientRecord = MPPresenter.ApplicationEnums.ClientDocumentSaveOptions.Temp Then
                        ' RecordLetterSent returns early when no client is selected, so a Temp
                        ' save without a client is only written to disk.
                        RecordLetterSent(MPPresenter.ApplicationEnums.DocumentType.PDF, FilePathAndName)
                    End If
                Case MPPresenter.ApplicationEnums.DocumentType.DocDocument
                    If Not sLD.SaveAsFileName.ToLower.EndsWith(".doc") Then
                        FilePathAndName &= ".doc"
                    End If
                    ' DocDocument is written in the legacy Doc format, while WordDocument below
                    ' uses OpenXml with a .docx extension.
                    RichEditControl.SaveDocument(FilePathAndName, DocumentFormat.Doc)
                    If sLD.SaveToClientRecord = MPPresenter.ApplicationEnums.ClientDocumentSaveOptions.Temp Then
                        RecordLetterSent(MPPresenter.ApplicationEnums.DocumentType.DocDocument, FilePathAndName)
                    End If
                Case MPPresenter.ApplicationEnums.DocumentType.WordDocument
                    If Not sLD.SaveAsFileName.ToLower.EndsWith(".docx") Then
                        FilePathAndName &= ".docx"
                    End If
                    RichEditControl.SaveDocument(FilePathAndName, DocumentFormat.OpenXml)
                    If sLD.SaveToClientRecord = MPPresenter.ApplicationEnums.ClientDocumentSaveOptions.Temp Then
                        RecordLetterSent(MPPresenter.ApplicationEnums.DocumentType.WordDocument, FilePathAndName)
                    End If
            End Select
        End If
        End Using

    End Sub
#End Region

    ''' <summary>
    ''' Merges through PreparePrinting, which warns the user and stops when no client is selected.
    ''' </summary>
    Private Sub btnMerge_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnMerge.ItemClick
        Dim doc As PrintDocument = Nothing

        Dim shouldReturn As Boolean
        PreparePrinting(doc, shouldReturn)
    End Sub

    Private Sub btnEmail_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnEmail.ItemClick
        ' The document's plain text becomes the message body.
        SendEmail(False)
    End Sub

    Private Sub btnEmailAsAttachment_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnEmailAsAttachment.ItemClick
        ' The document goes as an attachment, in the format picked in the dialog.
        SendEmail(True)
    End Sub

    Private Sub SendEmail(ByVal SendDocoAsAttachment As Boolean)
        ' A client is required even when sending to other recipients, because the e-mail is saved
        ' against that client.
        If Me.ClientGUID = Nothing OrElse Me.ClientGUID = Guid.Empty Then
            XtraMessageBox.Show("An email can be to a Client OR any other Recipient, however," & vbNewLine & "a Client must be selected (email details will be saved against the selected Client Record)", "No Client Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Both lookups run before the dialog opens, so the client's addresses are fetched even
            ' if the dialog is then cancelled.
            Dim ClientHasEmailAddress = presenter.ClientHasEMailAddress(Me.ClientGUID)

            Dim eMailAddress() As String = presenter.GetClientEmail(Me.ClientGUID)

            ' The e-mail dialog is disposed by Using on every path.
            Using eMail As New EmailDetails(Me._selectedTemplate, ClientHasEmailAddress, SendDocoAsAttachment, False, Me.ClientGUID, False)
            eMail.StartPosition = FormStartPosition.CenterParent

            If eMail.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Me._eMailSubject = eMail.txtSubject.Text

                If eMail.AllowSendToClient Then
                    ' When the client may be included, the client's addresses come first and the
                    ' typed recipients follow, with duplicates kept. Example: one client address
                    ' plus two typed ones gives three recipients.
                    Dim tmpListEmailAddress As New List(Of String)
                    For i As Integer = 0 To eMailAddress.Length - 1
                        tmpListEmailAddress.Add(eMailAddress(i))
                    Next
                    For i As Integer = 0 To eMail.Recipients.Length - 1
                        tmpListEmailAddress.Add(eMail.Recipients(i))
                    Next

                    Me._recipients = tmpListEmailAddress.ToArray
                Else
                    Me._recipients = eMail.Recipients
                End If

                Dim SendToClient As Boolean = eMail.chkSendToClient.Checked
                Dim messageText As String
                ' Cleared on every send, so a body-only e-mail leaves no attachment path from an
                ' earlier send.
                Me._fileAttachment = ""
                If SendDocoAsAttachment Then
                    messageText = eMail.MessageBody

                    ' The attachment name comes from the subject: it is split on characters that
                    ' are invalid in file names, joined with "_", and then spaces become "_".
                    ' Example: "Report: May" gives "Report__May" in the temp folder.
                    Me._fileAttachment = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, String.Join("_", Me._eMailSubject.Split(Path.GetInvalidFileNameChars())).Replace(" ", "_"))

                    ' Types 0 to 3 give PDF, .doc, .rtf and .docx; any other value falls back to
                    ' .doc.
                    Select Case eMail.AttachmentType
                        Case 0
                            Me._fileAttachment &= ".pdf"
                            RichEditControl.ExportToPdf(Me._fileAttachment)
                        Case 1
                            Me._fileAttachment &= ".doc"
                            RichEditControl.SaveDocument(Me._fileAttachment, DocumentFormat.Doc)
                        Case 2
                            Me._fileAttachment &= ".rtf"
                            RichEditControl.SaveDocument(Me._fileAttachment, DocumentFormat.Rtf)
                        Case 3
                            Me._fileAttachment &= ".docx"
                            RichEditControl.SaveDocument(Me._fileAttachment, DocumentFormat.OpenXml)
                        Case Else ' default is to save as doc
                            Me._fileAttachment &= ".doc"
                            RichEditControl.SaveDocument(Me._fileAttachment, DocumentFormat.Doc)
                    End Select
                Else
                    ' Without an attachment, the body is the document's plain text, so its
                    ' formatting is not sent.
                    messageText = RichEditControl.Text()
                End If

                ' Sending needs the client ticked or at least one recipient; otherwise a
                ' cancellation message is shown.
                If SendToClient OrElse Me._recipients.Length > 0 Then
                    MainForm.ShowNewWaitDialog("Sending E-mail...")
                    ' The dialog's attachment list is passed only on the multiple-attachment path.
                    If eMail.WithMultipleAttachments Then
                        presenter.EMailWithMultipleAttachments(messageText, eMail.AttachmentList, SendToClient, My.Application.LANNEVEL)
                    Else
                        presenter.EMailDoco(messageText, SendToClient, My.Application.LANNEVEL)
                    End If
                    MainForm.HideNewWaitDialog()
                Else
                    XtraMessageBox.Show("No Recipients entered - Message Cancelled.", "Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Sends the letter to the recipient picked in SelectRecipient (the client's current referrer first)
    ''' through the provider chosen there: ReferralNet (the HL7 REF^I12 referral, sent to the ReferralNet
    ''' service), Medical-Objects (the referral written to the drop folder) or Argus (the letter attached).
    ''' </summary>
    Private Sub btnSendSecurely_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSendSecurely.ItemClick
        ' Like printing, secure sending needs a selected client.
        If Me.ClientGUID = Guid.Empty Then
            XtraMessageBox.Show("Please select a Client before continuing", "Client not selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The picker starts from the client's referrer as given by the presenter, and anything
        ' other than OK ends the send.
        Using recipientForm As New SelectRecipient(presenter.GetCLientReferrer)
        recipientForm.StartPosition = FormStartPosition.CenterParent
        If recipientForm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' The recipient, client details, current user and settings are gathered once and shared by
        ' all three branches.
        Dim recipient As MPBF.ReferrersDataSet.ReferrersRow = recipientForm.Recipient
        Dim client As MPBF.ClientDetailsDataSet = presenter.GetClientDetailsDS(Me.ClientGUID)
        Dim user As vellaLix.Data.Users = presenter.Session.GetObjectByKey(Of vellaLix.Data.Users)(My.Application.UserID)
        Dim settings As QuadaLia = My.Application.LANNEVEL
        ' result holds either the provider's reply or an error text shown to the user; sent stays
        ' False unless a branch sets it.
        Dim result As String = ""
        Dim sent As Boolean

        MainForm.ShowNewWaitDialog("Sending securely...")
        Select Case recipientForm.SecureMessagingProvider
            Case MPPresenter.ApplicationEnums.SecureMessagingProvider.R
                ' The service answers a delivered referral with its request ID.
                result = New LORRORIA.HL7_ReferralNet().ProcessREFI12(settings.ReferralNetID, settings.ReferralNetPassword, settings.PKICertificateEmail, client, recipient, user, settings.PracticeName, "ReferralNet", settings.CountryCode.ToString, Guid.NewGuid.ToString, RichEditControl.RtfText)
                ' This branch counts any non-empty reply that does not start with "ERR" as
                ' delivered.
                sent = Not String.IsNullOrEmpty(result) AndAlso Not result.StartsWith("ERR")
            Case MPPresenter.ApplicationEnums.SecureMessagingProvider.M
                result = New LORRORIA.HL7_MedicalObjects().ProcessREFI12(client, recipient, user, settings.MedicalObjectsNameSpaceID, "MO", settings.CountryCode.ToString, Guid.NewGuid.ToString, RichEditControl.RtfText, settings.MedicalObjectsDropFolder)
                ' This branch counts only the exact reply "OK" as delivered.
                sent = result = "OK"
            Case MPPresenter.ApplicationEnums.SecureMessagingProvider.A
                Dim argus As New LORRORIA.HL7_Argus()
                ' An empty connect result means the connection worked; any other text skips the
                ' send and is later shown as the error.
                result = argus.ConnectToArgusDB()
                If result = String.Empty Then
                    ' The letter is written as RTF into the temp folder under the template's name
                    ' and attached.
                    Dim attachment As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, String.Format("{0}.rtf", Me.SelectedTemplate))
                    RichEditControl.SaveDocument(attachment, DocumentFormat.Rtf)
                    With client.Client(0)
                        ' Client fields that are null are sent as empty strings, and the birth
                        ' date goes as yyyyMMdd; all of them come from the first row of the client
                        ' table.
                        result = argus.SendWrappedMessage(user.UserFirstname & " " & user.UserLastName, settings.UserEmailAddress, Me.SelectedTemplate, If(.IsClientTitleNull, "", .ClientTitle), If(.IsFirstNameNull, "", .FirstName), If(.IsLastNameNull, "", .LastName), If(.IsDateOfBirthNull, "", Format(.DateOfBirth, "yyyyMMdd")), presenter.GetFriendlyClientID(Me.ClientGUID), Me.SelectedTemplate, Format(Now, "yyyyMMdd"), recipient.ArgusEmailAddress, recipient.ReferrerFullNameAndTitle, attachment)
                    End With
                End If
                ' When the connection fails, result still holds the connect text, so unless that
                ' text is "OK" the failure message shows it.
                sent = result = "OK"
        End Select
        ' The wait dialog is closed before either outcome message appears.
        MainForm.HideNewWaitDialog()

        If sent Then
            XtraMessageBox.Show(String.Format("The letter was sent securely to {0}.", recipient.ReferrerFullNameAndTitle), "Sent", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' The failure message appends result, which is empty when no branch matched the chosen
            ' provider.
            XtraMessageBox.Show("The letter could not be sent securely." & vbNewLine & result, "Not sent", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        End Using
    End Sub

#Region "Properties"

    Public Property LetterDataSource() As String Implements ITemplateEditorTX.LetterDataSource
        Set(ByVal Value As String)
            _letterDataSource = Value
        End Set
        Get
            Return _letterDataSource
        End Get
    End Property

    ''' <summary>
    ''' Also written by SendEmail each time it runs.
    ''' </summary>
    Public Property FileAttachment() As String Implements MPPresenter.ITemplateEditorTX.FileAttachment
        Get
            Return _fileAttachment
        End Get
        Set(ByVal Value As String)
            _fileAttachment = Value
        End Set
    End Property

    ''' <summary>
    ''' Also written by the template dropdown handler and by LoadTemplate.
    ''' </summary>
    Public Property SelectedTemplate() As String Implements ITemplateEditorTX.SelectedTemplate
        Get
            Return _selectedTemplate
        End Get
        Set(ByVal value As String)
            _selectedTemplate = value
        End Set
    End Property

    ''' <summary>
    ''' Also set by the client dropdown handler; Guid.Empty means no client.
    ''' </summary>
    Public Property ClientGUID() As System.Guid Implements ITemplateEditorTX.ClientGUID
        Get
            Return _clientGUID
        End Get
        Set(ByVal value As System.Guid)
            _clientGUID = value
        End Set
    End Property

    Public Property EmailSubject() As String Implements ITemplateEditorTX.EmailSubject
        Get
            Return _eMailSubject
        End Get
        Set(ByVal value As String)
            _eMailSubject = value
        End Set
    End Property

    Public Property LetterTemplateList As System.Data.DataTable Implements ITemplateEditorTX.LetterTemplateList
        Set(ByVal value As System.Data.DataTable)
            With ddTemplates
                ' An empty table disables the dropdown and leaves any earlier binding in place.
                ' Otherwise column 0 is the key and column 1 the display text, and the change
                ' handler also reads column 2 as the template path.
                If value.Rows.Count = 0 Then
                    Me.ddTemplatesContainer.Enabled = False
                Else
                    .DataSource = value
                    .ValueMember = value.Columns(0).ColumnName
                    .DisplayMember = value.Columns(1).ColumnName
                    .ShowHeader = False
                End If
            End With
        End Set
        Get
            ' Nothing when the bound source is not a DataTable.
            Return TryCast(ddTemplates.DataSource, System.Data.DataTable)
        End Get
    End Property

    ' The merge field lists (ID, Field, FieldName) fill the field list boxes; the data tables hold the
    ' rows that MergeDoc merges into the letter.
    Private _consultationItems As DataTable
    Private _referrerItems As DataTable
    Private _clientHistoryItems As DataTable
    Private _appointmentItems As DataTable
    Private _clientItems As DataTable
    Private _clientAddressItems As DataTable
    Private _clientEmailItems As DataTable
    Private _clientPhoneItems As DataTable
    Private _clientTables As DataTable
    Private _appointmentData As DataTable
    Private _consultationData As DataTable
    Private _clientHistoryData As DataTable
    Private _clientData As DataTable
    Private _referrerData As DataTable
    Private _clientAddressData As DataTable
    Private _clientEmailData As DataTable
    Private _clientPhoneData As DataTable
    Private _pageCount As Integer
    Private _pageIndex As Integer

    Public Property ConsultationItems() As DataTable Implements ITemplateEditorTX.ConsultationItems
        Get
            Return _consultationItems
        End Get
        Set(ByVal value As DataTable)
            _consultationItems = value
            ' Setting a field list refills its list box at once.
            LoadList(lstConsultation, value)
        End Set
    End Property

    Public Property ReferrerItems() As DataTable Implements ITemplateEditorTX.ReferrerItems
        Get
            Return _referrerItems
        End Get
        Set(ByVal value As DataTable)
            _referrerItems = value
            LoadList(lstReferrer, value)
        End Set
    End Property

    Public Property ClientHistoryItems() As DataTable Implements ITemplateEditorTX.ClientHistoryItems
        Get
            Return _clientHistoryItems
        End Get
        Set(ByVal value As DataTable)
            _clientHistoryItems = value
            LoadList(lstClientHistory, value)
        End Set
    End Property

    Public Property AppointmentItems() As DataTable Implements ITemplateEditorTX.AppointmentItems
        Get
            Return _appointmentItems
        End Get
        Set(ByVal value As DataTable)
            _appointmentItems = value
            LoadList(lstAppointment, value)
        End Set
    End Property

    Public Property ClientItems() As DataTable Implements ITemplateEditorTX.ClientItems
        Get
            Return _clientItems
        End Get
        Set(ByVal value As DataTable)
            _clientItems = value
            ' ClientItems refills lstClient from scratch, while the address, e-mail and phone
            ' setters only append, so ClientItems must be set before them or it wipes out their
            ' fields.
            LoadList(lstClient, value)
        End Set
    End Property

    Public Property ClientAddressItems() As DataTable Implements ITemplateEditorTX.ClientAddressItems
        Get
            Return _clientAddressItems
        End Get
        Set(ByVal value As DataTable)
            _clientAddressItems = value
            ' Appends to the client list rather than replacing it.
            AddToList(lstClient, value)
        End Set
    End Property

    Public Property ClientEmailItems() As DataTable Implements ITemplateEditorTX.ClientEmailItems
        Get
            Return _clientEmailItems
        End Get
        Set(ByVal value As DataTable)
            _clientEmailItems = value
            AddToList(lstClient, value)
        End Set
    End Property

    Public Property ClientPhoneItems() As DataTable Implements ITemplateEditorTX.ClientPhoneItems
        Get
            Return _clientPhoneItems
        End Get
        Set(ByVal value As DataTable)
            _clientPhoneItems = value
            AddToList(lstClient, value)
        End Set
    End Property

    Public Property SnippetItems() As DataTable Implements ITemplateEditorTX.SnippetItems
        Get
            Return _snippetItems
        End Get
        Set(ByVal value As DataTable)
            _snippetItems = value
            ' Snippets are bound as a data source rather than copied; see LoadList.
            LoadList(lstSnippets, value)
        End Set
    End Property

    Public Property ClientTables() As DataTable Implements ITemplateEditorTX.ClientTables
        Get
            Return _clientTables
        End Get
        Set(ByVal value As DataTable)
            ' The data tables are only stored; setting them does not touch any list.
            _clientTables = value
        End Set
    End Property

    Public Property AppointmentData() As DataTable Implements ITemplateEditorTX.AppointmentData
        Get
            Return _appointmentData
        End Get
        Set(ByVal value As DataTable)
            _appointmentData = value
        End Set
    End Property

    Public Property ConsultationData() As DataTable Implements ITemplateEditorTX.ConsultationData
        Get
            Return _consultationData
        End Get
        Set(ByVal value As DataTable)
            _consultationData = value
        End Set
    End Property

    Public Property ClientHistory() As DataTable Implements ITemplateEditorTX.ClientHistory
        Get
            Return _clientHistoryData
        End Get
        Set(ByVal value As DataTable)
            _clientHistoryData = value
        End Set
    End Property

    Public Property ClientData() As DataTable Implements ITemplateEditorTX.ClientData
        Get
            Return _clientData
        End Get
        Set(ByVal value As DataTable)
            _clientData = value
        End Set
    End Property

    Public Property ReferrerData() As DataTable Implements ITemplateEditorTX.ReferrerData
        Get
            Return _referrerData
        End Get
        Set(ByVal value As DataTable)
            _referrerData = value
        End Set
    End Property

    Public Property ClientAddressData() As DataTable Implements ITemplateEditorTX.ClientAddressData
        Get
            Return _clientAddressData
        End Get
        Set(ByVal value As DataTable)
            _clientAddressData = value
        End Set
    End Property

    Public Property ClientEmailData() As DataTable Implements ITemplateEditorTX.ClientEmailData
        Get
            Return _clientEmailData
        End Get
        Set(ByVal value As DataTable)
            _clientEmailData = value
        End Set
    End Property

    Public Property ClientPhoneData() As DataTable Implements ITemplateEditorTX.ClientPhoneData
        Get
            Return _clientPhoneData
        End Get
        Set(ByVal value As DataTable)
            _clientPhoneData = value
        End Set
    End Property

    Public Property Recipients() As String() Implements ITemplateEditorTX.Recipients
        Get
            ' SendEmail also replaces this array on every confirmed send.
            Return Me._recipients
        End Get
        Set(ByVal value As String())
            Me._recipients = value
        End Set
    End Property

    Public ReadOnly Property LayoutFilePath() As String Implements ITemplateEditorTX.LayoutFilePath
        Get
            ' Worked out again on every read by GetLayoutFile.
            Return GetLayoutFile()
        End Get
    End Property

    Public Property ClientAppointmentList() As MPBF.dpClientAppointmentsDataSet Implements ITemplateEditorTX.ClientAppointmentList
        Get
            ' Nothing when the dropdown is unbound or bound to a different type.
            Return TryCast(ddAppointments.DataSource, MPBF.dpClientAppointmentsDataSet)
        End Get
        Set(ByVal value As MPBF.dpClientAppointmentsDataSet)
            ddAppointments.DataSource = value
            ' The appointment dropdown can be used only while a dataset is bound.
            Me.ddAppointmentsContainer.Enabled = value IsNot Nothing
        End Set
    End Property

    ''' <summary>
    ''' Field lists show their Field column (the text the letter holds in brackets); the snippet
    ''' list shows the snippet's name and inserts its column 2.
    ''' </summary>
    Private Sub LoadList(ByVal lst As ListBoxControl, ByVal items As DataTable)
        ' The list is unbound first so its items can be cleared and refilled by hand; a Nothing
        ' table leaves it empty.
        lst.DataSource = Nothing
        lst.Items.Clear()
        If items Is Nothing Then Exit Sub
        ' Snippets show column 1 and stay bound, so the double-click handler can read column 2
        ' from the selected DataRowView.
        If lst.Equals(lstSnippets) Then
            lst.DisplayMember = items.Columns(1).ColumnName
            lst.DataSource = items
        Else
            AddToList(lst, items)
        End If
    End Sub

    Private Sub AddToList(ByVal lst As ListBoxControl, ByVal items As DataTable)
        If items Is Nothing Then Exit Sub
        ' Walks DefaultView, so any sort or filter on the table's default view decides the order
        ' and content; every table passed here needs a "Field" column.
        For Each row As DataRowView In items.DefaultView
            lst.Items.Add(row("Field"))
        Next
    End Sub

    Private Sub ddTemplatesContainer_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' EditValue is compared late-bound: a key of 0 or more loads that template's letter, and
        ' anything lower resets the client and appointment choices.
        If Me.ddTemplatesContainer.EditValue >= 0 Then
            ' The key becomes a row index in the data source; that row's column 2 gives the path
            ' and column 1 the name.
            Dim preferredRowIndex As Integer = Me.ddTemplates.GetDataSourceRowIndex(Me.ddTemplates.Columns(0), Me.ddTemplatesContainer.EditValue)

            Me.selectedTemplatePath = CType(Me.ddTemplates.GetDataSourceValue(Me.ddTemplates.Columns(2), preferredRowIndex), String)
            Me._selectedTemplate = CType(Me.ddTemplates.GetDataSourceValue(Me.ddTemplates.Columns(1), preferredRowIndex), String)

            ' MainForm.GetLetter receives the file name without its folder or extension, plus the
            ' current client, which may still be Guid.Empty.
            MainForm.GetLetter(Path.GetFileNameWithoutExtension(Me.selectedTemplatePath), Me.ClientGUID)
            ' Choosing a template is what enables client selection.
            Me.ddClientsContainer.Enabled = True
        Else
            ResetClientAndAppointments()
        End If

    End Sub

    Private Sub ResetClientAndAppointments()

        ' Both dropdowns are disabled and emptied, so no client or appointment stays chosen
        ' without a template.
        Me.ddClientsContainer.Enabled = False
        Me.ddAppointmentsContainer.Enabled = False

        Me.ddClientsContainer.EditValue = Nothing
        Me.ddAppointmentsContainer.EditValue = Nothing

    End Sub

#End Region

    ''' <summary>
    ''' The appointment whose fields (and consultation) the merge fills in; none clears them.
    ''' </summary>
    Private Sub ddAppointmentsContainer_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddAppointmentsContainer.EditValueChanged
        ' Nothing and DBNull both mean no appointment: the GUID becomes Guid.Empty and any
        ' appointment data is dropped.
        If IsNothing(Me.ddAppointmentsContainer.EditValue) OrElse IsDBNull(Me.ddAppointmentsContainer.EditValue) Then
            Me._appointmentGUID = Guid.Empty
            Me._appointmentData = Nothing
        Else
            ' A chosen appointment only updates the GUID; _appointmentData is not touched here.
            Me._appointmentGUID = CType(Me.ddAppointmentsContainer.EditValue, Guid)
        End If
    End Sub

#Region "Letter Field Names and Types"

#End Region

    Private Sub ddClientsContainer_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddClientsContainer.EditValueChanged
        ' Nothing converts to Guid.Empty here, so clearing the client dropdown, as
        ' ResetClientAndAppointments does, clears _clientGUID.
        If CType(Me.ddClientsContainer.EditValue, Guid) = Guid.Empty Then
            Me._clientGUID = Guid.Empty
            Exit Sub
        End If

        ' A real client is stored and the presenter is asked for that client's appointments; the
        ' appointment dropdown is not cleared here.
        Me._clientGUID = CType(Me.ddClientsContainer.EditValue, Guid)

        presenter.GetClientAppointmentList(Me._clientGUID)
    End Sub

#End Region

End Class
