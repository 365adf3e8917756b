' Builds address labels in the rich-text template editor. The setup form's geometry becomes a grid
' of fixed-size text boxes, each filled with the raw label text (frames drawn into the editor) or
' with one client's address (merged into a throwaway editor shown in print preview). Label
' geometry and text are stored in document variables as a pipe-separated string. SaveLabelTemplate
' writes that string and LoadLabelTemplateDetails splits it in the same ten-field order, so the
' two must change together. theLabelText is shared state: the setup dialogs set it, and frame
' drawing and merging read it. The context menu, snippets and list drag-and-drop into the editor
' also live here.
Imports MPBF
Imports MPBFSQL
Imports DORRATRO
Imports MPGCal
Imports MPLICENSE
Imports DevExpress.Utils
Imports DevExpress.Xpo
Imports System.IO
Imports DevExpress.Office
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.Office.Utils
Imports DevExpress.XtraRichEdit.API.Native
Imports System.IO.Path
Imports LORRORIA
Imports MPBFSQLCE
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing.Printing
Imports System.Text
Imports vellaLix.MPPresenter

Partial Public Class TemplateEditorDX
    Inherits DevExpress.XtraEditors.XtraForm
    Implements ITemplateEditorTX

    ''' <summary>
    ''' Addresses to merge, in label order. The wizard or the client list dialog replaces the whole
    ''' list, and an empty list stops a merge before any dialog opens.
    ''' </summary>
    Private SelectedClients As New List(Of AddressDetail)
    ''' <summary>
    ''' RTF of one label containing {placeholders}. It is copied as-is into every drawn frame, and
    ''' loaded into a fresh editor for each address when merging.
    ''' </summary>
    Private theLabelText As String
    ''' <summary>
    ''' Character properties of the frame being styled, reused for each frame between
    ''' BeginUpdateCharacters and EndUpdateCharacters.
    ''' </summary>
    Private cp As CharacterProperties
    ''' <summary>
    ''' Font matching the frame style. The previous instance is disposed before each new one is
    ''' made, so at most one is held.
    ''' </summary>
    Private measureFont As System.Drawing.Font

    ''' <summary>
    ''' Snippet rows that AddToSnippets reloads into lstSnippets after a snippet is added.
    ''' </summary>
    Private _snippetItems As DataTable

    ''' <summary>
    ''' Ribbon page whose name LoadLabelTemplateDetails compares with the selected page to decide
    ''' whether to switch pages.
    ''' </summary>
    Friend WithEvents pgeLabel As DevExpress.XtraBars.Ribbon.RibbonPage

    ' Draws the empty label frames into the template itself.
    Private Sub DrawLabelFrames()
        ' Frames-only mode works on the live editor: one A4 portrait sheet of rows × columns
        ' frames, each showing the unmerged label text.
        MergeDataToLabelFrames(RichEditControl, True)
    End Sub

    ' Merges the selected clients' addresses into the frames and shows the result in print preview.
    Private Sub StartMerging()
        ' Merging builds a separate editor, so the template in the form is left unchanged.
        MergeDataToLabelFrames(RichEditControl, False)
    End Sub

    ''' <summary>
    ''' Walks label slots 1 to maxLabels + offsetLabels across the sheet, left to right and then
    ''' down. Slots before offsetLabels are skipped, so a partly used sheet keeps its used labels
    ''' empty. The column comes from the slot number, the row advances after the last column, and a
    ''' page break follows the last slot of each page except the final one. Merge mode needs
    ''' selected clients, a valid rows/columns setup and OK on the start dialog.
    ''' </summary>
    Private Sub MergeDataToLabelFrames(ByVal TargetEditor As RichEditControl, ByVal DrawLabelFramesOnly As Boolean)


        '' !!! Note that label counting & positioning is based on Column-Row system
        '    e.g First label is Column 1, Row 1; NOT Row 1, Column 1



        labelMergingStarted = (DrawLabelFramesOnly = False)

        Dim currentLabel As Integer
        Dim currentRow As Integer
        Dim currentCol As Integer
        Dim labelCount As Integer
        Dim currentPage As Integer
        Dim offsetLabels As Integer
        Dim maxLabels As Integer
        Dim mySubDoc As SubDocument
        Dim currentParagraph As Paragraph


        Dim theInsertionPoint As DocumentPosition
        Dim theCaretPosition As DocumentPosition
        Dim CurrentOrientation As System.Drawing.Printing.PaperKind

        Dim IsPortrait As Boolean
        Dim CurrentColumn As Integer
        Dim CurrentRowNo As Integer

        If DrawLabelFramesOnly = False Then

            ' In merge mode the number of labels is the number of selected clients.
            maxLabels = SelectedClients.Count

            If maxLabels <= 0 Then
                XtraMessageBox.Show("Please select Clients before starting the merge process.", "Client Selection Required", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Rows and columns must be positive; this also guards the Mod and the page-count
            ' division below.
            If frmLabelSetup.NoOfRows <= 0 OrElse frmLabelSetup.NoOfColumns <= 0 Then
                XtraMessageBox.Show("Unable to recognize template details.", "Invalid Template", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            ' The start dialog chooses the first free slot on the sheet. Cancelling leaves before
            ' any editor is created or changed.
            frmLabelInitialize.NoOfRows = frmLabelSetup.NoOfRows
            frmLabelInitialize.NoOfColumns = frmLabelSetup.NoOfColumns
            frmLabelInitialize.ShowDialog()

            If frmLabelInitialize.DialogResult = Windows.Forms.DialogResult.OK Then
                firstRow = frmLabelInitialize.RowStart
                firstCol = frmLabelInitialize.ColumnStart
            Else
                Exit Sub
            End If

            ' The wait dialog is updated for each slot in the loop and hidden once at the end.
            MainForm.ShowNewWaitDialog("Merging data to template...")

        Else

            ' Frames-only mode draws one full sheet from the first slot; for example, 7 rows × 3
            ' columns gives 21 frames.
            maxLabels = (frmLabelSetup.NoOfRows) * (frmLabelSetup.NoOfColumns)

            firstRow = 1
            firstCol = 1
        End If

        Dim mylabeledRE As RichEditControl

        ' Merge output goes to a new editor that is disposed after the preview. Frames are drawn
        ' straight into the target editor, whose text ResetText then clears.
        If DrawLabelFramesOnly = False Then
            mylabeledRE = New RichEditControl
        Else
            mylabeledRE = TargetEditor
        End If

        mylabeledRE.BeginUpdate()

        ' Both units are Document, so the MillimetersToDocumentsF values below match the units of
        ' Size and Offset.
        mylabeledRE.Unit = DocumentUnit.Document
        mylabeledRE.Document.Unit = DocumentUnit.Document

        mylabeledRE.ResetText()

        ' Read from the form's own RichEditControl, not TargetEditor. CurrentOrientation holds the
        ' paper kind and IsPortrait holds the Landscape flag, both copied unchanged.
        CurrentOrientation = RichEditControl.Document.Sections(0).Page.PaperKind
        IsPortrait = RichEditControl.Document.Sections(0).Page.Landscape

        ' Merge output keeps the template's paper kind and orientation; frame drawing always uses
        ' A4 portrait.
        If DrawLabelFramesOnly = False Then
            mylabeledRE.Document.Sections(0).Page.Landscape = IsPortrait
            mylabeledRE.Document.Sections(0).Page.PaperKind = CurrentOrientation
        Else
            mylabeledRE.Document.Sections(0).Page.Landscape = False
            mylabeledRE.Document.Sections(0).Page.PaperKind = PaperKind.A4
        End If

        ' Zero section margins put frame offsets relative to the paper edge, with the setup form's
        ' page margins added into each offset instead.
        mylabeledRE.Document.Sections(0).Margins.Left = 0
        mylabeledRE.Document.Sections(0).Margins.Top = 0
        mylabeledRE.Document.Sections(0).Margins.Right = 0
        mylabeledRE.Document.Sections(0).Margins.Bottom = 0


        If DrawLabelFramesOnly = False Then
            ' Counts the slots before the chosen start, row by row. With 3 columns and a start at
            ' row 2, column 2: (1 × 3) + 2 − 1 = 4 skipped slots.
            offsetLabels = (((firstRow - 1) * frmLabelSetup.NoOfColumns) + firstCol - 1)
        Else
            offsetLabels = 0
        End If

        Dim pagesNeeded As Integer = 0

        If DrawLabelFramesOnly = False Then

            ' Convert.ToInt32 on a Double rounds to nearest, so the next line adds a page when
            ' rounding went down. With 21 labels per sheet, 25 labels gives 1.19 → 1, and 25 > 21
            ' makes it 2. 35 labels gives 1.67 → 2, which already fits.
            pagesNeeded = Convert.ToInt32((maxLabels + offsetLabels) / (frmLabelSetup.NoOfRows * frmLabelSetup.NoOfColumns))

            If maxLabels + offsetLabels > pagesNeeded * frmLabelSetup.NoOfRows * frmLabelSetup.NoOfColumns Then pagesNeeded += 1

        Else

            pagesNeeded = 1

        End If

        currentPage = 1
        currentRow = 1
        currentCol = 1

        ' One paragraph is appended, and the insertion point sits just before its end mark. Every
        ' text box of a page is anchored there, each placed by its own offset.
        theCaretPosition = mylabeledRE.Document.CaretPosition

        mySubDoc = theCaretPosition.BeginUpdateDocument

        currentParagraph = mySubDoc.InsertParagraph(mySubDoc.Range.End)

        theInsertionPoint = mySubDoc.CreatePosition(currentParagraph.Range.End.ToInt - 1)

        theCaretPosition.EndUpdateDocument(mySubDoc)

        Dim rowNoToUse As Integer

        rowNoToUse = 0


        ' Loops over every slot, including skipped ones, so row, column and page tracking stays
        ' correct.
        For labelCount = 1 To maxLabels + offsetLabels

            ' Zero or below for skipped slots; otherwise a 1-based position in SelectedClients.
            currentLabel = labelCount - offsetLabels

            If DrawLabelFramesOnly = False Then
                MainForm.ShowNewWaitDialog(String.Format("Merging data to template... ({0}/{1})", labelCount, maxLabels + offsetLabels))
            End If

            ' With 3 columns, slot 4 gives column 1 and slot 6 gives 0, which the next line turns
            ' into 3. This is valid across pages because each page holds a whole number of rows.
            currentCol = labelCount Mod frmLabelSetup.NoOfColumns

            If currentCol = 0 Then currentCol = frmLabelSetup.NoOfColumns

            CurrentColumn = currentRow
            CurrentRowNo = currentCol

            ' Left offset = left margin + (column − 1) × (label width + horizontal gap). For
            ' example, a 5 mm margin, 60 mm labels and a 3 mm gap give 5 + 2 × 63 = 131 mm for
            ' column 3, converted to document units.
            Dim marginLeft As Integer = Units.MillimetersToDocumentsF(CSng(frmLabelSetup.PageMarginLeft)) + ((currentCol - 1) * (Units.MillimetersToDocumentsF(CSng(frmLabelSetup.LabelWidth)) + Units.MillimetersToDocumentsF(CSng(frmLabelSetup.SpaceHorizontal))))


            ' Top offset uses the same rule with the row, label height and vertical gap.
            Dim marginTop As Integer = Units.MillimetersToDocumentsF(CSng(frmLabelSetup.PageMarginTop)) + ((currentRow - 1) * (Units.MillimetersToDocumentsF(CSng(frmLabelSetup.LabelHeight)) + Units.MillimetersToDocumentsF(CSng(frmLabelSetup.SpaceVertical))))


            ' Skipped slots draw nothing but still advance the row, column and page below.
            If currentLabel > 0 Then
                Dim theLabelFrame As Shape


                theLabelFrame = mySubDoc.InsertTextBox(theInsertionPoint)

                ' Arial 10 black is applied to the empty text box, before any content is appended.
                cp = theLabelFrame.TextBox.Document.BeginUpdateCharacters(theLabelFrame.TextBox.Document.Range)

                cp.FontName = "Arial"
                cp.FontSize = 10
                cp.ForeColor = Color.Black
                If measureFont IsNot Nothing Then measureFont.Dispose()
                measureFont = New System.Drawing.Font(cp.FontName, cp.FontSize.Value)


                theLabelFrame.TextBox.Document.EndUpdateCharacters(cp)


                ' The border follows the ribbon check box. LoadLabelTemplateDetails later reads
                ' the first shape's line colour back to set this box.
                If bciShowTheBorders.Checked = False Then
                    theLabelFrame.Line.Color = Color.Transparent
                    theLabelFrame.Line.Thickness = 0
                Else
                    theLabelFrame.Line.Color = Color.Gray
                    theLabelFrame.Line.Thickness = 1
                End If


                theLabelFrame.Size = New System.Drawing.SizeF(Units.MillimetersToDocumentsF(CSng(frmLabelSetup.LabelWidth)), Units.MillimetersToDocumentsF(CSng(frmLabelSetup.LabelHeight)))

                theLabelFrame.Offset = New System.Drawing.PointF(CSng(marginLeft), CSng(marginTop))

                ' Merging fills the frame from one address; frames-only appends the label text
                ' with its placeholders still visible.
                If DrawLabelFramesOnly = False Then
                    ' currentLabel − 1 because SelectedClients is zero-based and currentLabel
                    ' starts at 1 at the first unskipped slot.
                    MergeToFrame(theLabelFrame, SelectedClients(currentLabel - 1))
                Else
                    theLabelFrame.TextBox.Document.AppendRtfText(String.Format("{0}", theLabelText))
                End If

            End If


            ' After the last slot of a sheet, the next sheet starts at row 1. A break is inserted
            ' only if another page is needed, so no empty trailing page is added.
            If currentRow = frmLabelSetup.NoOfRows And currentCol = frmLabelSetup.NoOfColumns Then

                currentPage += 1

                currentRow = 1


                If currentPage <= pagesNeeded Then
                    ' The caret is moved to the end first because the page break command acts at
                    ' the caret. A new paragraph then becomes the anchor for the next page's
                    ' frames.
                    mylabeledRE.Document.CaretPosition = mylabeledRE.Document.Range.End
                    InsertPageBreak(mylabeledRE)

                    currentParagraph = mySubDoc.InsertParagraph(mySubDoc.Range.End)

                    theInsertionPoint = mySubDoc.CreatePosition(currentParagraph.Range.End.ToInt - 1)

                End If

            ElseIf currentCol = frmLabelSetup.NoOfColumns Then

                currentRow += 1

            End If

        Next

        ' The template's paper kind and Landscape flag are applied again once all content is
        ' built.
        If DrawLabelFramesOnly = False Then
            mylabeledRE.Document.Sections(0).Page.PaperKind = CurrentOrientation
            mylabeledRE.Document.Sections(0).Page.Landscape = IsPortrait
        End If

        mylabeledRE.EndUpdate()

        ' The temporary merge editor is disposed as soon as the preview call returns.
        If DrawLabelFramesOnly = False Then
            mylabeledRE.ShowPrintPreview()
            mylabeledRE.Dispose()
        End If

        MainForm.HideNewWaitDialog()

    End Sub

    ''' <summary>
    ''' Breaks the page in the form's own editor.
    ''' </summary>
    Private Sub InsertPageBreak()
        InsertPageBreak(RichEditControl)
    End Sub

    ''' <summary>
    ''' Runs the editor's page break command at that editor's caret.
    ''' </summary>
    Private Sub InsertPageBreak(ByVal targetEditor As RichEditControl)

        Dim pbreak As New InsertPageBreakCommand(targetEditor)
        pbreak.Execute()

    End Sub


    ''' <summary>
    ''' Forwards to the shape overload with IsBold False.
    ''' </summary>
    Private Sub MergeTextField(ByVal theFrame As DevExpress.XtraRichEdit.API.Native.Shape, ByVal fldName As String, ByVal theValue As String)
        MergeTextField(theFrame, fldName, theValue, False)
    End Sub

    Private Sub MergeToFrame(ByVal theFrame As DevExpress.XtraRichEdit.API.Native.Shape, ByVal theAddress As AddressDetail)

        Dim tempEditor As New RichEditControl
        tempEditor.RtfText = theLabelText

        ValidateMergeField(tempEditor, "{Title}", theAddress.Title)
        ValidateMergeField(tempEditor, "{First Name}", theAddress.FirstName)
        ValidateMergeField(tempEditor, "{Last Name}", theAddress.LastName)
        ValidateMergeField(tempEditor, "{Address Line 1}", theAddress.AddressLine1)
        ValidateMergeField(tempEditor, "{Address Line 2}", theAddress.AddressLine2)
        ValidateMergeField(tempEditor, "{Suburb}", theAddress.SubUrb)
        ValidateMergeField(tempEditor, "{State/Region}", theAddress.State)
        ValidateMergeField(tempEditor, "{Postal Code}", theAddress.PostCode)


        ' The marker-with-line-break form is removed first. A marker inside a line (such as an
        ' empty Title before First Name) is removed next and leaves its neighbouring space in
        ' place.
        tempEditor.Document.ReplaceAll(vbCrLf & "**REMOVED**", "", SearchOptions.None)
        tempEditor.Document.ReplaceAll("**REMOVED**", "", SearchOptions.None)


        theFrame.TextBox.Document.AppendRtfText(String.Format("{0}", tempEditor.RtfText))

        tempEditor.Dispose()


    End Sub

    ''' <summary>
    ''' Whole-word replacement of one placeholder. Nothing and empty values both become the marker
    ''' that MergeToFrame deletes afterwards.
    ''' </summary>
    Private Sub ValidateMergeField(ByVal theEditor As RichEditControl, ByVal placeHolder As String, ByVal fieldValue As String)

        If String.IsNullOrEmpty(fieldValue) Then
            theEditor.Document.ReplaceAll(placeHolder, "**REMOVED**", SearchOptions.WholeWord)
        Else
            theEditor.Document.ReplaceAll(placeHolder, fieldValue, SearchOptions.WholeWord)
        End If

    End Sub


    ''' <summary>
    ''' For an empty value, only the first occurrence is removed, together with one adjoining space
    ''' or line break. A non-empty value replaces every occurrence. Tracing "A {X} B": the space
    ''' after it is taken, giving "A B".
    ''' </summary>
    Private Function MergeTextField(ByVal textOfFrame As String, fieldName As String, ByVal theValue As String) As String

        Dim removeStart As Integer
        Dim removeLength As Integer

        Dim newText As String
        newText = textOfFrame

        If theValue Is Nothing OrElse theValue = "" Then

            removeStart = newText.IndexOf(fieldName)

            If removeStart < 0 Then Return newText

            removeLength = fieldName.Length

            Try
                ' If the field ends the text, Substring throws; the catch leaves removeLength
                ' unchanged, so the text before the field is checked instead.
                If newText.Substring(removeStart + removeLength, 1) = " " Then
                    removeLength += 1
                End If
            Catch ex As Exception

            End Try

            ' One space goes with the field: the one after it, else the one (or the line break) before it.
            If removeLength = fieldName.Length AndAlso removeStart > 0 AndAlso (newText.Substring(removeStart - 1, 1) = " " Or newText.Substring(removeStart - 1, 1) = vbLf) Then
                removeStart = removeStart - 1
                removeLength = removeLength + 1
                ' A field at the start of a new line also takes the preceding CR. For example, "A"
                ' + CRLF + "{X}" shrinks to "A".
                If removeStart > 0 AndAlso newText.Substring(removeStart, 1) = vbLf AndAlso newText.Substring(removeStart - 1, 1) = vbCr Then
                    removeStart = removeStart - 1
                    removeLength = removeLength + 1
                End If
            End If

            Return newText.Remove(removeStart, removeLength)

        Else
            ' String.Replace replaces every occurrence, not just the first.
            Return newText.Replace(fieldName, theValue)

        End If


    End Function


    ''' <summary>
    ''' Whole-word replacement inside the frame. An empty or Nothing value is replaced by the single
    ''' character with code 8 rather than removed.
    ''' </summary>
    Private Sub MergeTextField(ByVal theFrame As DevExpress.XtraRichEdit.API.Native.Shape, ByVal fldName As String, ByVal theValue As String, ByVal IsBold As Boolean)

        If theValue Is Nothing OrElse theValue = "" Then
            theFrame.TextBox.Document.ReplaceAll(fldName, Convert.ToChar(8), SearchOptions.WholeWord)

        Else
            theFrame.TextBox.Document.ReplaceAll(fldName, theValue, SearchOptions.WholeWord)

        End If

    End Sub



    ''' <summary>
    ''' Rebuilds the setup form from the document variables. LabelDimensions is split on '|' into
    ''' page height, page width, margin left, margin top, rows, columns, label height, label width,
    ''' horizontal gap and vertical gap. That is the order SaveLabelTemplate writes. Fewer than ten
    ''' parts, or a non-numeric part, throws here.
    ''' </summary>
    Public Sub LoadLabelTemplateDetails()

        labelMergingStarted = False

        RichEditControl.BeginUpdate()


        If IsLabelTemplate Then

            ' A fresh setup form replaces the old one, so the next dialog opens with the loaded
            ' values rather than earlier edits.
            frmLabelSetup.Dispose()
            frmLabelSetup = New LabelSetupForm

            Dim labelTemplateDetail() As String
            Dim thisDetail As String

            thisDetail = RichEditControl.Document.Variables("LabelDimensions").ToString
            labelTemplateDetail = thisDetail.Split("|"c)

            frmLabelSetup.PageHeight = Convert.ToInt32(labelTemplateDetail(0))
            frmLabelSetup.PageWidth = Convert.ToInt32(labelTemplateDetail(1))
            frmLabelSetup.PageMarginLeft = Convert.ToInt32(labelTemplateDetail(2))
            frmLabelSetup.PageMarginTop = Convert.ToInt32(labelTemplateDetail(3))
            frmLabelSetup.NoOfRows = Convert.ToInt32(labelTemplateDetail(4))
            frmLabelSetup.NoOfColumns = Convert.ToInt32(labelTemplateDetail(5))
            frmLabelSetup.LabelHeight = Convert.ToInt32(labelTemplateDetail(6))
            frmLabelSetup.LabelWidth = Convert.ToInt32(labelTemplateDetail(7))
            frmLabelSetup.SpaceHorizontal = Convert.ToInt32(labelTemplateDetail(8))
            frmLabelSetup.SpaceVertical = Convert.ToInt32(labelTemplateDetail(9))
            frmLabelSetup.LabelText = CStr(RichEditControl.Document.Variables("LabelText"))

            Me.theLabelText = frmLabelSetup.LabelText

            TemplateLoaded = True

            ' Switches the ribbon to the Labels page. When that page is already selected, the
            ' field panels are disabled directly.
            If mainRibbon.SelectedPage.Name <> pgeLabel.Name Then
                mainRibbon.SelectedPage = mainRibbon.MergedPages("Labels")
            Else
                PanelsEnabled(False)

            End If


            ' The whole document is selected only to collect its shapes, and the user's selection
            ' is restored afterwards.
            Dim savSel As DocumentRange

            savSel = RichEditControl.Document.Selection
            RichEditControl.Document.Selection = RichEditControl.Document.CreateRange(0, RichEditControl.Document.Length)

            Dim subDoc As SubDocument
            Dim shapes As ShapeCollection
            subDoc = RichEditControl.Document.Selection.BeginUpdateDocument

            shapes = subDoc.GetShapes(RichEditControl.Document.Selection)

            RichEditControl.Document.Selection.EndUpdateDocument(subDoc)

            RichEditControl.Document.Selection = savSel


            ' Only the first shape is checked. A Color.Empty line unchecks the borders option;
            ' this code never checks it.
            If shapes.Count > 0 Then
                Dim theshape As Shape
                theshape = shapes(0)
                If theshape.Line.Color = System.Drawing.Color.Empty Then
                    bciShowTheBorders.Checked = False

                End If
            End If


        Else
            ' Non-label documents get the field panels back.
            PanelsEnabled(True)
        End If


        RichEditControl.EndUpdate()

    End Sub

    ''' <summary>
    ''' All field and snippet panels are switched together.
    ''' </summary>
    Private Sub PanelsEnabled(enabled As Boolean)

        pnlClientHistory.Enabled = enabled
        pnlAppointments.Enabled = enabled
        pnlClientDetails.Enabled = enabled
        pnlConsultation.Enabled = enabled
        pnlReferrer.Enabled = enabled
        pnlSnippets.Enabled = enabled
        pnlTables.Enabled = enabled

    End Sub


    ''' <summary>
    ''' Full save with a name prompt.
    ''' </summary>
    Private Sub SaveLabelTemplate()
        SaveLabelTemplate(True)
    End Sub


    ''' <summary>
    ''' Full save; with False, the name comes from the current template path.
    ''' </summary>
    Private Sub SaveLabelTemplate(ByVal WillPrompt4Name As Boolean)
        SaveLabelTemplate(WillPrompt4Name, False)
    End Sub

    ''' <summary>
    ''' With SaveVariablesOnly, only the document variables are written: no name checks, no file
    ''' save, and AlreadySaved becomes False. Otherwise the name is validated, the variables are
    ''' written, and the document is saved as a .docx in the template location. The template list is
    ''' then refreshed and the saved template reopened, with the presenter session committed in
    ''' Finally.
    ''' </summary>
    Private Sub SaveLabelTemplate(ByVal WillPrompt4Name As Boolean, ByVal SaveVariablesOnly As Boolean)

        Dim TemplateName As String = String.Empty

        Dim labelDetail As Text.StringBuilder

        If Not SaveVariablesOnly Then

            If WillPrompt4Name Then
                TemplateName = InputBox("Please give your Template a descriptive name (20 char or less)", "Template Name")
            Else
                TemplateName = GetFileNameWithoutExtension(selectedTemplatePath)
            End If


            ' An empty name ends the save silently; InputBox returns an empty string on Cancel.
            If TemplateName.Length = 0 Then Exit Sub

            ' Names of up to 20 characters are accepted; 21 or more are rejected.
            If TemplateName.Length > 20 Then
                XtraMessageBox.Show("Template name too long. Please keep it to less than 20 Characters")
                Exit Sub
            End If

            If frmLabelSetup Is Nothing Then
                XtraMessageBox.Show("Error retrieving template details", "Error saving Template", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

        End If

        Try

            labelDetail = New Text.StringBuilder
            labelDetail.Length = 0


            ' Ten values joined by '|' with no trailing separator; LoadLabelTemplateDetails
            ' depends on this exact order.
            labelDetail.Append(frmLabelSetup.PageHeight.ToString + "|")
            labelDetail.Append(frmLabelSetup.PageWidth.ToString + "|")
            labelDetail.Append(frmLabelSetup.PageMarginLeft.ToString + "|")
            labelDetail.Append(frmLabelSetup.PageMarginTop.ToString + "|")
            labelDetail.Append(frmLabelSetup.NoOfRows.ToString + "|")
            labelDetail.Append(frmLabelSetup.NoOfColumns.ToString + "|")
            labelDetail.Append(frmLabelSetup.LabelHeight.ToString + "|")
            labelDetail.Append(frmLabelSetup.LabelWidth.ToString + "|")
            labelDetail.Append(frmLabelSetup.SpaceHorizontal.ToString + "|")
            labelDetail.Append(frmLabelSetup.SpaceVertical.ToString)

            ' When the document is already a label template (it has LabelDimensions), the
            ' variables are overwritten through the indexer; otherwise they are added.
            If Me.IsLabelTemplate Then
                Me.Document.Variables("LabelDimensions") = labelDetail.ToString
                Me.Document.Variables("TemplateName") = GetFileNameWithoutExtension(Path.Combine(My.MyApplication.LANNEVEL.TemplateLocation, String.Format("{0}.docx", TemplateName)))
                Me.Document.Variables("LabelText") = frmLabelSetup.LabelText
                Me.Document.Variables("Filename") = Path.Combine(My.MyApplication.LANNEVEL.TemplateLocation, String.Format("{0}.docx", TemplateName))

            Else
                Me.Document.Variables.Add("LabelDimensions", labelDetail.ToString)
                Me.Document.Variables.Add("TemplateName", GetFileNameWithoutExtension(Path.Combine(My.MyApplication.LANNEVEL.TemplateLocation, String.Format("{0}.docx", TemplateName))))
                Me.Document.Variables.Add("LabelText", frmLabelSetup.LabelText)
                Me.Document.Variables.Add("Filename", Path.Combine(My.MyApplication.LANNEVEL.TemplateLocation, String.Format("{0}.docx", TemplateName)))
            End If


            If Not SaveVariablesOnly Then
                Me.RichEditControl.SaveDocument(Path.Combine(My.MyApplication.LANNEVEL.TemplateLocation, String.Format("{0}.docx", TemplateName)), DocumentFormat.OpenXml)
                AlreadySaved = True
                ' The list is read again so that LoadTemplate finds the new template in it.
                presenter.GetLetterTemplateList()
                LoadTemplate(TemplateName, False)
            Else
                AlreadySaved = False
                Exit Sub
            End If

        Catch ex As Exception

            XtraMessageBox.Show("Error saving file - Windows returned the following message:" & vbCrLf & ex.Message, "Error saving Document", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally
            ' The session is committed even when the file save failed, but only for full saves.
            If Not SaveVariablesOnly Then
                Me.presenter.Session.CommitChanges()

            End If

        End Try

    End Sub


    ''' <summary>
    ''' True exactly when the document has a LabelDimensions variable. Each read also copies that
    ''' result into newMouseHandler when one exists.
    ''' </summary>
    Public ReadOnly Property IsLabelTemplate() As Boolean
        Get

            ' No document means False, and newMouseHandler is left unchanged.
            If Document Is Nothing Then Return False

            If Document.Variables.Count <= 0 Then

                If Not newMouseHandler Is Nothing Then
                    newMouseHandler.IsLabelTemplate = False
                End If

                Return False
            Else

                If Not newMouseHandler Is Nothing Then
                    newMouseHandler.IsLabelTemplate = (Not Document.Variables("LabelDimensions") Is Nothing)
                End If

                Return (Not Document.Variables("LabelDimensions") Is Nothing)

            End If

        End Get
    End Property


    Private Sub bbiSaveAsTemplate_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSaveAsTemplate.ItemClick
        SaveLabelTemplate()
    End Sub

    ''' <summary>
    ''' Saves the current document under a new name without writing any label variables.
    ''' </summary>
    Private Sub barbtnitmSaveAsTemplate_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmSaveAsTemplate.ItemClick

        Dim TemplateName As String = String.Empty


        TemplateName = InputBox("Please give your Template a descriptive name (20 char or less)", "Template Name")


        If TemplateName.Length = 0 Then Exit Sub

        If TemplateName.Length > 20 Then
            XtraMessageBox.Show("Template name too long. Please keep it to less than 20 Characters")
            Exit Sub
        End If


        Try

            Me.RichEditControl.SaveDocument(Path.Combine(My.MyApplication.LANNEVEL.TemplateLocation, String.Format("{0}.docx", TemplateName)), DocumentFormat.OpenXml)
            AlreadySaved = True
            ' The list is read again so that LoadTemplate finds the new template in it.
            presenter.GetLetterTemplateList()
            LoadTemplate(TemplateName, False)


        Catch ex As Exception

            XtraMessageBox.Show("Error saving file - Windows returned the following message:" & vbCrLf & ex.Message, "Error saving Document", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try

    End Sub


    ''' <summary>
    ''' Seeds the wizard with the document's page size and the current label text. On OK it stores
    ''' the text and clients, writes the variables, redraws the frames in the template, and then
    ''' runs the merge with the wizard's clients.
    ''' </summary>
    Private Sub bbiLabelWizard_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLabelWizard.ItemClick

        ''open setup screen
        Dim labelWiz As New LabelWizard

        frmLabelSetup.PageHeight = Document.Sections(0).Page.Height
        frmLabelSetup.PageWidth = Document.Sections(0).Page.Width

        ' An empty theLabelText keeps whatever text the setup form already holds.
        If theLabelText <> "" Then frmLabelSetup.LabelText = theLabelText


        labelWiz.LabelSetupForm = Me.frmLabelSetup

        labelWiz.ShowDialog()

        If labelWiz.DialogResult = Windows.Forms.DialogResult.OK Then
            ''save label dimensions & text to the document variables
            theLabelText = frmLabelSetup.LabelText
            SelectedClients = labelWiz.SelectedClients
            SaveLabelTemplate(False, True)
            DrawLabelFrames()
            StartMerging()
        End If

    End Sub


    ''' <summary>
    ''' The clients (or referrers) to print labels for; Start Merge merges them into the label template.
    ''' </summary>
    Private Sub bbiListSelection_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiListSelection.ItemClick
        ' The selection is replaced only on OK; cancelling keeps the previous clients.
        If frmInsertLabelClientList.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SelectedClients = frmInsertLabelClientList.SelectedClients
        End If
    End Sub

    Private Sub bbiStartMerge_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiStartMerge.ItemClick
        StartMerging()
    End Sub

    ' A new label template starts as a blank document in a label editor.
    Private Sub bbiNewLabelTemplate_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNewLabelTemplate.ItemClick
        MainForm.GetLetter("Blank", ClientGUID, True)
    End Sub

    ''' <summary>
    ''' The label setup of the current template, on the document's sheet size. OK or Save Settings keeps
    ''' the new details in the document's variables and redraws the frames; Save Settings also saves
    ''' the template.
    ''' </summary>
    Private Sub SetupLabelDetails()
        frmLabelSetup.PageHeight = Document.Sections(0).Page.Height
        frmLabelSetup.PageWidth = Document.Sections(0).Page.Width
        If theLabelText <> "" Then frmLabelSetup.LabelText = theLabelText

        ' The variables are written before the frames are redrawn. When DoSave is set, the full
        ' save then prompts for a template name.
        If frmLabelSetup.ShowDialog() = Windows.Forms.DialogResult.OK Then
            theLabelText = frmLabelSetup.LabelText
            SaveLabelTemplate(False, True)
            DrawLabelFrames()
            If frmLabelSetup.DoSave Then SaveLabelTemplate()
        End If
    End Sub

    ' A new label template starts from its label setup.
    Private Sub CreateNewLableTemplateDocument()
        SetupLabelDetails()
    End Sub

    ''' <summary>
    ''' A blank or spaces-only description adds nothing, but the snippet list is reloaded either
    ''' way. The snippet stores the selection's plain text only.
    ''' </summary>
    Private Sub AddToSnippets(ByVal sender As Object, ByVal e As EventArgs)

        Dim snipDescription As String

        snipDescription = InputBox("Snippet Description")

        If snipDescription.TrimEnd(" "c) <> "" Then
            presenter.AddSnippet(snipDescription, RichEditControl.Document.GetText(RichEditControl.Document.Selection))
        End If


        LoadList(Me.lstSnippets, _snippetItems)

    End Sub

    Private Sub EditTemplate(ByVal sender As Object, ByVal e As EventArgs)
        SetupLabelDetails()
    End Sub

    ''' <summary>
    ''' In a label template with a setup form, the editor's whole menu is replaced by a single Edit
    ''' item. Otherwise an Insert Snippet submenu and an Add to Snippets item are appended, with Add
    ''' enabled only when text is selected.
    ''' </summary>
    Private Sub RichEditControl_PopupMenuShowing(ByVal sender As Object, e As DevExpress.XtraRichEdit.PopupMenuShowingEventArgs)

        Dim itm As DXMenuItem
        Dim range As DocumentRange = RichEditControl.Document.Selection


        If Me.IsLabelTemplate AndAlso Not frmLabelSetup Is Nothing Then
            e.Menu.Items.Clear()

            Dim editTemplateItem As DXMenuItem

            editTemplateItem = New DXMenuItem("Edit this Template...")
            editTemplateItem.Enabled = True
            e.Menu.Items.Add(editTemplateItem)

            ' The menu is built again on each popup, so each new item gets its own handler.
            AddHandler editTemplateItem.Click, AddressOf EditTemplate


        Else


            Dim snippetMenu As DXSubMenuItem

            snippetMenu = New DXSubMenuItem("Insert Snippet")

            snippetMenu.BeginGroup = True
            e.Menu.Items.Add(snippetMenu)

            CreateSnippetMenuItems(snippetMenu, range)

            itm = New DXMenuItem("Add to Snippets")
            itm.Enabled = RichEditControl.Document.Selection.Length > 0
            e.Menu.Items.Add(itm)

            AddHandler itm.Click, AddressOf AddToSnippets

        End If

    End Sub

    ''' <summary>
    ''' Walks the snippet list backwards, inserting each item at position 0, so the submenu ends up
    ''' in list order. Each item's Tag is the third column of its row. An empty list shows one
    ''' disabled "(empty)" entry.
    ''' </summary>
    Private Sub CreateSnippetMenuItems(ByVal menu As DXSubMenuItem, ByVal range As DocumentRange)

        Dim itmCount As Integer = lstSnippets.ItemCount

        If itmCount > 0 Then

            Dim index As Integer = itmCount - 1
            Dim subMenuItem As SnippetMenuItem
            For i As Integer = index To 0 Step -1
                subMenuItem = New SnippetMenuItem(RichEditControl.Document, lstSnippets.GetItemText(i), range)

                subMenuItem.Tag = CType(lstSnippets.GetItem(i), DataRowView)(2).ToString
                menu.Items.Insert(0, subMenuItem)
            Next i
        Else
            Dim itm As DXMenuItem
            itm = New DXMenuItem("(empty)")
            itm.Enabled = False
            menu.Items.Insert(0, itm)
        End If
    End Sub

    ''' <summary>
    ''' A left press on a field list's item marks where a drag may start (p, which MouseMove measures
    ''' from) and makes the editor the drop's target; a press elsewhere starts none.
    ''' </summary>
    Private Sub lstControl_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstAppointment.MouseDown, lstClientHistory.MouseDown, lstConsultation.MouseDown, lstReferrer.MouseDown, lstSnippets.MouseDown, lstTables.MouseDown, lstClient.MouseDown
        Dim lstCtl As DevExpress.XtraEditors.ListBoxControl = DirectCast(sender, DevExpress.XtraEditors.ListBoxControl)
        If e.Button = System.Windows.Forms.MouseButtons.Left AndAlso lstCtl.IndexFromPoint(e.Location) >= 0 Then
            p = e.Location
            customDragDropTarget = True
        Else
            p = Point.Empty
        End If
    End Sub

    ''' <summary>
    ''' A drag starts once the pointer has moved further than the system drag size on either axis
    ''' from the press point. It uses the list's selected item, not necessarily the pressed one.
    ''' </summary>
    Private Sub lstControl_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstAppointment.MouseMove, lstClientHistory.MouseMove, lstConsultation.MouseMove, lstReferrer.MouseMove, lstSnippets.MouseMove, lstTables.MouseMove, lstClient.MouseMove

        Dim lstCtl As DevExpress.XtraEditors.ListBoxControl

        lstCtl = DirectCast(sender, DevExpress.XtraEditors.ListBoxControl)

        If e.Button = System.Windows.Forms.MouseButtons.Left AndAlso p <> Point.Empty Then

            If Math.Abs(e.X - p.X) > SystemInformation.DragSize.Width Or Math.Abs(e.Y - p.Y) > SystemInformation.DragSize.Height Then

                If lstCtl.Equals(lstSnippets) Then
                    ' Snippets drag the third column of their row; every other list drags the item
                    ' text in parentheses, for example "(First Name)".
                    lstCtl.DoDragDrop(CType(lstCtl.GetItem(lstCtl.SelectedIndex), DataRowView)(2), System.Windows.Forms.DragDropEffects.Copy)
                Else
                    lstCtl.DoDragDrop("(" & lstCtl.GetItemText(lstCtl.SelectedIndex) & ")", System.Windows.Forms.DragDropEffects.Copy)

                End If
            End If

        End If
    End Sub


    Private Sub RichEditControl_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles RichEditControl.DragEnter
        ' Only string data gets the Copy effect; for other data the effect is left as it was.
        If e.Data.GetDataPresent(DataFormats.StringFormat) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub


End Class
