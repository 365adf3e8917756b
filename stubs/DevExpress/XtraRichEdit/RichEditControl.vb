' Stand-in for DevExpress.XtraRichEdit.RichEditControl, a renderer: a Windows Forms RichTextBox whose Document holds the
' text. The program sets and reads it as plain text (Text), RTF (RtfText) or HTML (HtmlText), and loads and saves it as
' RTF (also for .doc), plain text, HTML or a minimal Word document (.docx: one paragraph a line); ExportToPdf writes
' its lines as a plain PDF. Text typed into the box goes back to the document. Mouse presses go through the
' IMouseHandlerService the program may wrap: a press the service does not pass on does not reach the box. It takes
' drops, as the editor does; the program's DragOver and DragDrop handlers place what is dropped. The box's selection is the
' document's; the box shows, and takes typing into, the part the program makes active (a section's header or footer).
' A .docx keeps the document's variables (w:docVars in word/settings.xml) and its text boxes (VML) too.
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.IO.Compression
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports DevExpress.Services
Imports DevExpress.Utils
Imports DevExpress.XtraRichEdit.API.Native

Namespace DevExpress.XtraRichEdit
    Public Enum DocumentFormat
        Undefined
        PlainText
        Rtf
        Html
        OpenXml
        Doc
        Mht
        OpenDocument
        WordML
        ePub
    End Enum

    Public Enum RichEditViewType
        Simple
        Draft
        PrintLayout
    End Enum

    Public Enum RichEditRulerVisibility
        Auto
        Visible
        Hidden
    End Enum

    Public Enum RichEditScrollbarVisibility
        Auto
        Visible
        Hidden
    End Enum

    Public Enum DocumentLayoutUnit
        Pixel
        Document
        Twip
    End Enum

    Public Class DocumentSaveOptions
        Public Property CurrentFileName As String = ""
        Public Property DefaultFileName As String = "Document"
        Public Property CurrentFormat As DocumentFormat = DocumentFormat.Undefined
        Public Property DefaultFormat As DocumentFormat = DocumentFormat.OpenXml
    End Class

    Public Class VisibilityOptions
        Public Property Visibility As Object
    End Class

    Public Class MailMergeOptions
        Public Property KeepLastParagraph As Boolean = True
        Public Property DataSource As Object
        Public Property ViewMergedData As Boolean
    End Class

    Public Class FieldOptions
        Public Property UseCurrentCultureDateTimeFormat As Boolean = True
    End Class

    ''' <summary>
    ''' Nothing in this control reads the ruler, scroll bar, mail-merge or field options; they are
    ''' only kept as set. In DevExpress they show or hide the rulers and scroll bars and steer mail
    ''' merge and fields.
    ''' </summary>
    Public Class RichEditControlOptions
        Public ReadOnly Property DocumentSaveOptions As New DocumentSaveOptions()
        Public ReadOnly Property MailMerge As New MailMergeOptions()
        Public ReadOnly Property Fields As New FieldOptions()
        Public ReadOnly Property HorizontalRuler As New VisibilityOptions()
        Public ReadOnly Property VerticalRuler As New VisibilityOptions()
        Public ReadOnly Property HorizontalScrollbar As New VisibilityOptions()
        Public ReadOnly Property VerticalScrollbar As New VisibilityOptions()
    End Class

    Public Class SimpleView
        Public Property Padding As Padding
    End Class

    Public Class PrintLayoutView
        Public Property CurrentPageIndex As Integer
        ''' <summary>
        ''' Always 1 here, and PageCountChanged is never raised. DevExpress counts the laid-out
        ''' pages and raises the event when that count changes. CurrentPageIndex is only held.
        ''' </summary>
        Public ReadOnly Property PageCount As Integer = 1
        Public Event PageCountChanged As EventHandler
    End Class

    Public Class RichEditViewRepository
        Public ReadOnly Property SimpleView As New SimpleView()
        Public ReadOnly Property PrintLayoutView As New PrintLayoutView()
    End Class

    Public Class RichEditAppearance
        Public ReadOnly Property Text As New AppearanceObject()
    End Class

    Public Class RichEditPopupMenu
        Inherits DevExpress.Utils.Menu.DXPopupMenu
    End Class

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs

        Public Sub New(ByVal menu As RichEditPopupMenu)
            Me.Menu = menu
        End Sub

        Public Property Menu As RichEditPopupMenu
    End Class

    Public Delegate Sub PopupMenuShowingEventHandler(ByVal sender As Object, ByVal e As PopupMenuShowingEventArgs)

    Public Class RichEditControl
        Inherits RichTextBox
        Implements IRichEditControl, DevExpress.XtraPrinting.IPrintable, IServiceProvider

        Private _document As Document
        Private _syncing As Boolean
        Private ReadOnly _services As New Dictionary(Of Type, Object)()

        Public ReadOnly Property Options As New RichEditControlOptions()
        Public ReadOnly Property Views As New RichEditViewRepository()
        Public ReadOnly Property Appearance As New RichEditAppearance()
        ''' <summary>
        ''' The view type and both units are only held. The box looks the same in every view, and
        ''' GetPositionFromPoint and GetBoundsFromPosition work in documents whichever unit is set.
        ''' </summary>
        Public Property ActiveViewType As RichEditViewType = RichEditViewType.PrintLayout
        Public Property Unit As DevExpress.Office.DocumentUnit = DevExpress.Office.DocumentUnit.Document
        Public Property LayoutUnit As DocumentLayoutUnit = DocumentLayoutUnit.Document
        Public Property MenuManager As Object
        Public Property SpellChecker As Object

        Public Event DocumentLoaded As EventHandler
        Public Event PopupMenuShowing As PopupMenuShowingEventHandler

        ' A right-click shows the editor's menu (Cut, Copy, Paste) after PopupMenuShowing lets the program change it.
        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button <> MouseButtons.Right Then Return
            ' The menu holds only Cut, Copy and Paste before the handlers change it. The
            ' DevExpress editor's own menu also has paragraph and font items.
            Dim menu As New RichEditPopupMenu()
            menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Cut", Sub(s, a) Cut()))
            menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Copy", Sub(s, a) Copy()))
            menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Paste", Sub(s, a) Paste()))
            Dim args As New PopupMenuShowingEventArgs(menu)
            RaiseEvent PopupMenuShowing(Me, args)
            If args.Menu IsNot Nothing AndAlso args.Menu.Items.Count > 0 Then args.Menu.ShowPopup(Me, e.Location)
        End Sub

        ' A print document of the text's lines (RichEditPrintDocument).
        Public Function CreatePrintDocument() As System.Drawing.Printing.PrintDocument
            Return New RichEditPrintDocument(_document, Font)
        End Function

        Public Sub New()
            AllowDrop = True
            NewDocument()
            AddService(GetType(IMouseHandlerService), New DefaultMouseHandler(Me))
            AddService(GetType(XtraRichEdit.Services.IRichEditCommandFactoryService), New XtraRichEdit.Services.RichEditCommandFactoryService(Me))
        End Sub

        ' The end of the mouse-handler chain: the press reaches the box.
        Private Class DefaultMouseHandler
            Implements IMouseHandlerService

            Private ReadOnly _owner As RichEditControl

            Public Sub New(ByVal owner As RichEditControl)
                _owner = owner
            End Sub

            Public Sub OnMouseDown(ByVal e As MouseEventArgs) Implements IMouseHandlerService.OnMouseDown
                _owner._pressReached = True
            End Sub

            Public Sub OnMouseUp(ByVal e As MouseEventArgs) Implements IMouseHandlerService.OnMouseUp
            End Sub

            Public Sub OnMouseMove(ByVal e As MouseEventArgs) Implements IMouseHandlerService.OnMouseMove
            End Sub

            Public Sub OnMouseWheel(ByVal e As MouseEventArgs) Implements IMouseHandlerService.OnMouseWheel
            End Sub
        End Class

        Private _pressReached As Boolean

        Protected Overrides Sub WndProc(ByRef m As Message)
            Const WM_LBUTTONDOWN As Integer = &H201, WM_RBUTTONDOWN As Integer = &H204
            Dim service As IMouseHandlerService = TryCast(GetService(GetType(IMouseHandlerService)), IMouseHandlerService)
            ' Only left and right presses go through the service. Releases, moves, wheel turns and
            ' middle presses reach the box directly, unlike DevExpress, which hands each of them
            ' to IMouseHandlerService.
            If service IsNot Nothing AndAlso (m.Msg = WM_LBUTTONDOWN OrElse m.Msg = WM_RBUTTONDOWN) Then
                Dim lParam As Integer = m.LParam.ToInt32()
                _pressReached = False
                service.OnMouseDown(New MouseEventArgs(If(m.Msg = WM_LBUTTONDOWN, MouseButtons.Left, MouseButtons.Right), 1, lParam And &HFFFF, (lParam >> 16) And &HFFFF, 0))
                If Not _pressReached Then Return
            End If
            MyBase.WndProc(m)
        End Sub

        Private Sub NewDocument()
            _document = New Document() With {.Box = Me}
            _shown = _document
            AddHandler _document.TextChanged, AddressOf OnDocumentTextChanged
            ShowDocumentText()
        End Sub

        Public ReadOnly Property Document As Document Implements IRichEditControl.Document
            Get
                Return _document
            End Get
        End Property

        Private Sub OnDocumentTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            ShowDocumentText()
            Modified = True
        End Sub

        Private Sub ShowDocumentText()
            If _syncing Then Return
            _syncing = True
            Try
                MyBase.Text = _shown.Text.Replace(vbLf, vbCrLf)
            Finally
                _syncing = False
            End Try
        End Sub

        ' The part of the document the box shows and edits: the document, or a header or footer of its sections.
        Private _shown As Document

        Friend Sub ShowPart(ByVal part As Document)
            _shown = part
            ShowDocumentText()
        End Sub

        ' The box's selection as a range of the part it shows, and a range shown as the box's selection.
        Friend Function BoxSelection() As DocumentRange
            Dim start As Integer = DocumentOffset(SelectionStart)
            Return _shown.CreateRange(start, DocumentOffset(SelectionStart + SelectionLength) - start)
        End Function

        Friend Sub ShowSelection(ByVal range As DocumentRange)
            Dim start As Integer = BoxIndex(range.Start.ToInt())
            [Select](start, BoxIndex(range.End.ToInt()) - start)
        End Sub

        ' The box holds a line break as CR LF where the document holds LF, so its indexes run ahead by the CRs before them.
        Private Function DocumentOffset(ByVal index As Integer) As Integer
            Return index - MyBase.Text.Take(index).Count(Function(c) c = ControlChars.Cr)
        End Function

        Private Function BoxIndex(ByVal offset As Integer) As Integer
            Dim index As Integer = offset
            While index < TextLength AndAlso DocumentOffset(index) < offset
                index += 1
            End While
            Return index
        End Function

        ' Text typed into the box (or set through the box) becomes the shown part's text.
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Not _syncing AndAlso _document IsNot Nothing Then
                _syncing = True
                Try
                    _shown.SetText(MyBase.Text)
                Finally
                    _syncing = False
                End Try
            End If
            MyBase.OnTextChanged(e)
        End Sub

        ''' <summary>
        ''' Built from the plain text alone, so it carries no font, colour or paragraph formatting,
        ''' unlike DevExpress. The setter keeps only the converter's text, so formatting in the
        ''' given RTF is lost.
        ''' </summary>
        Public Property RtfText As String
            Get
                Return RichTextConverter.TextToRtf(_document.Text)
            End Get
            Set(ByVal value As String)
                _document.Text = RichTextConverter.RtfToText(value)
            End Set
        End Property

        Public Property HtmlText As String
            Get
                Return RichTextConverter.TextToHtml(_document.Text)
            End Get
            Set(ByVal value As String)
                _document.Text = RichTextConverter.HtmlToText(value)
            End Set
        End Property

        Public ReadOnly Property DpiX As Single
            Get
                Using g As Graphics = CreateGraphics()
                    Return g.DpiX
                End Using
            End Get
        End Property

        Public ReadOnly Property DpiY As Single
            Get
                Using g As Graphics = CreateGraphics()
                    Return g.DpiY
                End Using
            End Get
        End Property

        ''' <summary>
        ''' Does nothing here. In DevExpress, BeginUpdate holds back the control's redrawing until
        ''' EndUpdate; here each text change shows at once.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub

        Public Sub CreateNewDocument()
            _document.Text = ""
            Options.DocumentSaveOptions.CurrentFileName = ""
            Modified = False
        End Sub

        Private Shared Function FormatOf(ByVal path As String, ByVal format As DocumentFormat) As DocumentFormat
            If format <> DocumentFormat.Undefined Then Return format
            Select Case IO.Path.GetExtension(path).ToLowerInvariant()
                Case ".docx", ".dotx" : Return DocumentFormat.OpenXml
                Case ".doc", ".dot" : Return DocumentFormat.Doc
                Case ".htm", ".html" : Return DocumentFormat.Html
                Case ".txt" : Return DocumentFormat.PlainText
                Case Else : Return DocumentFormat.Rtf
            End Select
        End Function

        Public Sub LoadDocument(ByVal path As String, Optional ByVal format As DocumentFormat = DocumentFormat.Undefined)
            Using stream As New FileStream(path, FileMode.Open, FileAccess.Read)
                LoadDocument(stream, FormatOf(path, format))
            End Using
            Options.DocumentSaveOptions.CurrentFileName = path
        End Sub

        Public Sub LoadDocument(ByVal stream As Stream, ByVal format As DocumentFormat)
            ' A document loaded holds the variables and text boxes of its file and no others.
            _document.Variables.Clear()
            _document.Shapes.Clear()
            If format = DocumentFormat.OpenXml Then
                ReadDocx(stream, _document)
            Else
                ' Every format except OpenXml is read as text, UTF-8 unless a byte-order mark says
                ' otherwise. Text starting with {\rtf is taken as RTF whichever format is named,
                ' even PlainText. DevExpress parses a binary .doc, OpenDocument or WordML file in
                ' its own format.
                Dim text As String = New StreamReader(stream).ReadToEnd()
                If text.StartsWith("{\rtf") Then
                    text = RichTextConverter.RtfToText(text)
                ElseIf format = DocumentFormat.Html Then
                    text = RichTextConverter.HtmlToText(text)
                End If
                _document.Text = text
            End If
            Options.DocumentSaveOptions.CurrentFormat = format
            Modified = False
            RaiseEvent DocumentLoaded(Me, EventArgs.Empty)
        End Sub

        ' A template opens as a new, unnamed document with the template's text.
        Public Sub LoadDocumentTemplate(ByVal path As String)
            LoadDocument(path)
            Options.DocumentSaveOptions.CurrentFileName = ""
        End Sub

        Public Sub SaveDocument(ByVal path As String, ByVal format As DocumentFormat)
            Using stream As New FileStream(path, FileMode.Create, FileAccess.Write)
                SaveDocument(stream, FormatOf(path, format))
            End Using
            Options.DocumentSaveOptions.CurrentFileName = path
        End Sub

        Public Sub SaveDocument(ByVal stream As Stream, ByVal format As DocumentFormat)
            Select Case format
                Case DocumentFormat.OpenXml
                    WriteDocx(stream, _document)
                Case DocumentFormat.PlainText
                    WriteText(stream, _document.Text)
                Case DocumentFormat.Html
                    WriteText(stream, HtmlText)
                ' Doc, Mht, OpenDocument, WordML and ePub are all written as RTF text here, as is
                ' Undefined. DevExpress writes each of the first five in its own format.
                Case Else
                    WriteText(stream, RtfText)
            End Select
            Options.DocumentSaveOptions.CurrentFormat = format
            Modified = False
        End Sub

        ' Saves to the current file; a document without one asks for a name. False when nothing was saved.
        Public Function SaveDocument() As Boolean
            Dim path As String = Options.DocumentSaveOptions.CurrentFileName
            If String.IsNullOrEmpty(path) Then Return SaveDocumentAs()
            SaveDocument(path, FormatOf(path, DocumentFormat.Undefined))
            Return True
        End Function

        Public Function SaveDocumentAs() As Boolean
            Using dialog As New SaveFileDialog() With {.FileName = Options.DocumentSaveOptions.DefaultFileName,
                    .Filter = "Word Document (*.docx)|*.docx|Rich Text Format (*.rtf)|*.rtf|Text (*.txt)|*.txt|HTML (*.htm)|*.htm"}
                If dialog.ShowDialog() <> DialogResult.OK Then Return False
                SaveDocument(dialog.FileName, DocumentFormat.Undefined)
                Return True
            End Using
        End Function

        Public Sub ExportToPdf(ByVal path As String)
            ' Text boxes and all formatting are left out of the PDF, unlike DevExpress, which
            ' exports the laid-out pages.
            DevExpress.XtraReports.UI.TextPdfWriter.Write(path, _document.Text.Split(ControlChars.Lf))
        End Sub

        Public Sub ExportToPdf(ByVal stream As Stream)
            DevExpress.XtraReports.UI.TextPdfWriter.Write(stream, _document.Text.Split(ControlChars.Lf))
        End Sub

        Private Shared Sub WriteText(ByVal stream As Stream, ByVal text As String)
            Dim w As New StreamWriter(stream)
            w.Write(text)
            w.Flush()
        End Sub

        Private Shared ReadOnly W As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
        Private Shared ReadOnly V As XNamespace = "urn:schemas-microsoft-com:vml"

        ' One paragraph a line; the document's variables are kept as Word keeps them, as w:docVars in word/settings.xml, and
        ' its text boxes as Word's VML text boxes in the paragraph of their anchor, placed from the page's edge in points.
        Private Shared Sub WriteDocx(ByVal stream As Stream, ByVal document As Document)
            Using zip As New ZipArchive(stream, ZipArchiveMode.Create, True)
                AddEntry(zip, "[Content_Types].xml", "<?xml version=""1.0"" encoding=""UTF-8""?><Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/word/document.xml"" ContentType=""application/vnd.openxmlformats-officedocument.wordprocessingml.document.main+xml""/><Override PartName=""/word/settings.xml"" ContentType=""application/vnd.openxmlformats-officedocument.wordprocessingml.settings+xml""/></Types>")
                AddEntry(zip, "_rels/.rels", "<?xml version=""1.0"" encoding=""UTF-8""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument"" Target=""word/document.xml""/></Relationships>")
                AddEntry(zip, "word/_rels/document.xml.rels", "<?xml version=""1.0"" encoding=""UTF-8""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/settings"" Target=""settings.xml""/></Relationships>")
                Dim body As New XElement(W + "body", Paragraphs(document.Text))
                For Each box As Shape In document.Shapes
                    Dim style As String = String.Format(Globalization.CultureInfo.InvariantCulture, "position:absolute;margin-left:{0}pt;margin-top:{1}pt;width:{2}pt;height:{3}pt;mso-position-horizontal-relative:page;mso-position-vertical-relative:page", box.Offset.X * 0.24F, box.Offset.Y * 0.24F, box.Size.Width * 0.24F, box.Size.Height * 0.24F)
                    Dim lined As Boolean = box.Line.Thickness > 0 AndAlso box.Line.Color.A > 0
                    Dim paragraph As Integer = document.Text.Substring(0, If(box.Anchor Is Nothing, 0, box.Anchor.ToInt())).Count(Function(c) c = ControlChars.Lf)
                    body.Elements(W + "p").ElementAt(paragraph).Add(New XElement(W + "r", New XElement(W + "pict", New XElement(V + "shape", New XAttribute("style", style), New XAttribute("stroked", If(lined, "t", "f")),
                        If(lined, New XAttribute("strokecolor", ColorTranslator.ToHtml(box.Line.Color)), Nothing), New XElement(V + "textbox", New XElement(W + "txbxContent", Paragraphs(box.TextBox.Document.Text)))))))
                Next
                AddEntry(zip, "word/document.xml", New XDocument(New XElement(W + "document", New XAttribute(XNamespace.Xmlns + "w", W.NamespaceName), New XAttribute(XNamespace.Xmlns + "v", V.NamespaceName), body)).ToString())
                Dim vars = document.Variables._values.Select(Function(v) New XElement(W + "docVar", New XAttribute(W + "name", v.Key), New XAttribute(W + "val", Convert.ToString(v.Value)))).ToList()
                AddEntry(zip, "word/settings.xml", New XDocument(New XElement(W + "settings", New XAttribute(XNamespace.Xmlns + "w", W.NamespaceName), If(vars.Any(), New XElement(W + "docVars", vars), Nothing))).ToString())
            End Using
        End Sub

        Private Shared Function Paragraphs(ByVal text As String) As IEnumerable(Of XElement)
            Return text.Split(ControlChars.Lf).Select(Function(line) New XElement(W + "p", New XElement(W + "r", New XElement(W + "t", New XAttribute(XNamespace.Xml + "space", "preserve"), line))))
        End Function

        Private Shared Sub AddEntry(ByVal zip As ZipArchive, ByVal name As String, ByVal content As String)
            Using w As New StreamWriter(zip.CreateEntry(name).Open())
                w.Write(content)
            End Using
        End Sub

        Private Shared Sub ReadDocx(ByVal stream As Stream, ByVal document As Document)
            Using zip As New ZipArchive(stream, ZipArchiveMode.Read, True)
                Dim settings As ZipArchiveEntry = zip.GetEntry("word/settings.xml")
                If settings IsNot Nothing Then
                    Using s As Stream = settings.Open()
                        For Each v As XElement In XDocument.Load(s).Descendants(W + "docVar")
                            document.Variables.Add(v.Attribute(W + "name").Value, v.Attribute(W + "val").Value)
                        Next
                    End Using
                End If
                Dim entry As ZipArchiveEntry = zip.GetEntry("word/document.xml")
                If entry Is Nothing Then document.Text = "" : Return
                Using s As Stream = entry.Open()
                    ' The document's own paragraphs, not those of its text boxes.
                    Dim ps = XDocument.Load(s).Descendants(W + "p").Where(Function(p) Not p.Ancestors(W + "txbxContent").Any()).ToList()
                    document.Text = String.Join(vbLf, ps.Select(AddressOf ParagraphText))
                    Dim start As Integer = 0
                    For Each p As XElement In ps
                        For Each vml As XElement In p.Descendants(V + "shape").Where(Function(e) e.Ancestors(W + "p").First() Is p)
                            Dim box As Shape = document.InsertTextBox(document.CreatePosition(start))
                            Dim style As String = CStr(vml.Attribute("style"))
                            Dim points = Function(name As String) CSng(Val(System.Text.RegularExpressions.Regex.Match(style, name & ":([^;]*)").Groups(1).Value) / 0.24)
                            box.Offset = New PointF(points("margin-left"), points("margin-top"))
                            box.Size = New SizeF(points("width"), points("height"))
                            box.TextBox.Document.Text = String.Join(vbLf, vml.Descendants(W + "p").Select(AddressOf ParagraphText))
                            If CStr(vml.Attribute("stroked")) <> "f" Then box.Line.Color = ColorTranslator.FromHtml(If(CStr(vml.Attribute("strokecolor")), "black")) : box.Line.Thickness = 1
                        Next
                        start += ParagraphText(p).Length + 1
                    Next
                End Using
            End Using
        End Sub

        ' A paragraph's own text (a tab as a tab), without that of the text boxes in it.
        Private Shared Function ParagraphText(ByVal p As XElement) As String
            ' Only w:t and w:tab count, so a w:br line break adds nothing to the text here, though
            ' DevExpress reads it as a line break.
            Return String.Concat(p.Descendants().Where(Function(e) (e.Name = W + "t" OrElse e.Name = W + "tab") AndAlso e.Ancestors(W + "p").First() Is p).Select(Function(e) If(e.Name = W + "tab", vbTab, e.Value)))
        End Function

        ' Points and bounds are in documents (1/300 inch), as the control's callers measure them.
        Public Function GetPositionFromPoint(ByVal point As Point) As DocumentPosition
            Dim pixels As New Point(CInt(point.X * DpiX / 300.0F), CInt(point.Y * DpiY / 300.0F))
            Dim index As Integer = GetCharIndexFromPosition(pixels)
            ' Past a line's end the box gives the next line's first character; the end of the line pointed at is meant.
            If index > 0 AndAlso GetPositionFromCharIndex(index).Y > pixels.Y Then index -= 1
            Return _document.CreatePosition(index)
        End Function

        Public Function GetBoundsFromPosition(ByVal pos As DocumentPosition) As Rectangle
            ' The width is one screen pixel and the height is the control font's height, whatever
            ' character sits at the position. DevExpress gives the laid-out character's own
            ' bounds.
            Dim p As Point = GetPositionFromCharIndex(Math.Min(pos.ToInt(), Math.Max(TextLength - 1, 0)))
            Return New Rectangle(CInt(p.X * 300.0F / DpiX), CInt(p.Y * 300.0F / DpiY), CInt(300.0F / DpiX), CInt(Font.Height * 300.0F / DpiY))
        End Function

        Public Sub AddService(ByVal serviceType As Type, ByVal service As Object)
            _services(serviceType) = service
        End Sub

        Public Sub RemoveService(ByVal serviceType As Type)
            _services.Remove(serviceType)
        End Sub

        Public Overloads Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
            Dim service As Object = Nothing
            If _services IsNot Nothing AndAlso _services.TryGetValue(serviceType, service) Then Return service
            Return MyBase.GetService(serviceType)
        End Function

        Public Overloads Function GetService(Of T)() As T
            Return CType(GetService(GetType(T)), T)
        End Function

        ' The open-file dialog picks the document to load.
        Public Sub LoadDocument()
            Using dialog As New OpenFileDialog() With {.Filter = "Documents|*.docx;*.rtf;*.txt|All files|*.*"}
                If dialog.ShowDialog() = DialogResult.OK Then LoadDocument(dialog.FileName)
            End Using
        End Sub

        Public Sub ShowPrintPreview()
            Using doc As System.Drawing.Printing.PrintDocument = CreatePrintDocument(), preview As New RichEditPrintPreviewForm() With {.Document = doc}
                preview.ShowDialog()
            End Using
        End Sub
    End Class
End Namespace
