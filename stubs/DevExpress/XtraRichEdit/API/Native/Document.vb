' Stand-in for DevExpress.XtraRichEdit.API.Native.Document: the document is its text. Positions are character offsets
' that move with text inserted or removed before them; ranges are two positions. Tables are written into the text (cells
' separated by tabs, rows ended by line breaks) and keep each cell's range. Variables, sections, styles and character or
' paragraph formatting are held as given; the text shows none of the formatting. A section's header, first-page header
' and footer are documents of their own text. A document shown in a RichEditControl has the box's selection as its own.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Text
Imports System.Text.RegularExpressions

Namespace DevExpress.XtraRichEdit.API.Native
    Public Enum SearchOptions
        None = 0
        CaseSensitive = 1
        WholeWord = 2
    End Enum

    Public Enum SearchDirection
        Forward
        Backward
    End Enum

    Public Class DocumentPosition
        Friend Offset As Integer
        ' A position at the end of a range moves with text inserted right at it.
        Friend ReadOnly MovesWithInsert As Boolean
        Friend Document As Document

        Friend Sub New(ByVal offset As Integer, ByVal movesWithInsert As Boolean)
            Me.Offset = offset
            Me.MovesWithInsert = movesWithInsert
        End Sub

        Public Function ToInt() As Integer
            Return Offset
        End Function

        ' The document the position is in; changes made through it show at once, so ending the update does nothing.
        Public Function BeginUpdateDocument() As SubDocument
            Return Document
        End Function

        Public Sub EndUpdateDocument(ByVal document As SubDocument)
        End Sub

        Public Overrides Function ToString() As String
            Return Offset.ToString()
        End Function
    End Class

    Public Class DocumentRange
        Public ReadOnly Property Start As DocumentPosition
        Public ReadOnly Property [End] As DocumentPosition

        Friend Sub New(ByVal start As DocumentPosition, ByVal [end] As DocumentPosition)
            Me.Start = start
            Me.End = [end]
        End Sub

        Public ReadOnly Property Length As Integer
            Get
                Return [End].Offset - Start.Offset
            End Get
        End Property

        Public Function Contains(ByVal pos As DocumentPosition) As Boolean
            Return pos.Offset >= Start.Offset AndAlso pos.Offset <= [End].Offset
        End Function

        Public Function BeginUpdateDocument() As SubDocument
            Return Start.BeginUpdateDocument()
        End Function

        Public Sub EndUpdateDocument(ByVal document As SubDocument)
        End Sub
    End Class

    Public Class Paragraph
        Public ReadOnly Property Range As DocumentRange

        Friend Sub New(ByVal range As DocumentRange)
            Me.Range = range
        End Sub
    End Class

    ' The part of a document that a position or range is in; here always the document itself.
    Public MustInherit Class SubDocument
        Public MustOverride ReadOnly Property Range As DocumentRange
        Public MustOverride Function CreatePosition(ByVal offset As Integer) As DocumentPosition
        Public MustOverride Function InsertParagraph(ByVal pos As DocumentPosition) As Paragraph
        Public MustOverride Function InsertTextBox(ByVal pos As DocumentPosition) As Shape
        Public MustOverride Function GetShapes(ByVal range As DocumentRange) As ShapeCollection
    End Class

    Public Interface ISearchResult
        Function FindNext() As Boolean
        ReadOnly Property CurrentResult As DocumentRange
        Sub Replace(ByVal text As String)
    End Interface

    Public Class DocumentVariableCollection
        Friend ReadOnly _values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Public Sub Add(ByVal name As String, ByVal value As Object)
            _values(name) = value
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _values.Count
            End Get
        End Property

        Default Public Property Item(ByVal name As String) As Object
            Get
                Dim v As Object = Nothing
                _values.TryGetValue(name, v)
                Return v
            End Get
            Set(ByVal value As Object)
                _values(name) = value
            End Set
        End Property

        Public Sub Clear()
            _values.Clear()
        End Sub
    End Class

    Public Class SectionPage
        Public Property Width As Single = 2550
        Public Property Height As Single = 3300
        Public Property PaperKind As Printing.PaperKind = Printing.PaperKind.Letter
        Public Property Landscape As Boolean
    End Class

    Public Class SectionMargins
        Public Property Left As Single = 300
        Public Property Right As Single = 300
        Public Property Top As Single = 300
        Public Property Bottom As Single = 300
    End Class

    ''' <summary>
    ''' Has only two of the DevExpress kinds; the odd-page and even-page headers and footers are
    ''' missing here.
    ''' </summary>
    Public Enum HeaderFooterType
        First
        Primary
    End Enum

    ' A section's headers and footers are documents of their own text, made when first asked for.
    Public Class Section
        Private ReadOnly _parts As New Dictionary(Of String, Document)()

        Public ReadOnly Property Page As New SectionPage()
        Public ReadOnly Property Margins As New SectionMargins()

        Private Function Part(ByVal name As String) As Document
            If Not _parts.ContainsKey(name) Then _parts(name) = New Document()
            Return _parts(name)
        End Function

        Public Function BeginUpdateHeader(ByVal type As HeaderFooterType) As SubDocument
            Return Part("Header" & type.ToString())
        End Function

        Public Sub EndUpdateHeader(ByVal document As SubDocument)
        End Sub

        Public Function BeginUpdateFooter(ByVal type As HeaderFooterType) As SubDocument
            Return Part("Footer" & type.ToString())
        End Function

        Public Sub EndUpdateFooter(ByVal document As SubDocument)
        End Sub
    End Class

    Public Class SectionCollection
        Inherits ReadOnlyCollection(Of Section)

        Friend Sub New()
            MyBase.New(New List(Of Section) From {New Section()})
        End Sub
    End Class

    Public Class CharacterProperties
        Friend Range As DocumentRange
        Public Property FontName As String
        Public Property FontSize As Single?
        Public Property Bold As Boolean?
        Public Property Italic As Boolean?
        Public Property Underline As Object
        Public Property ForeColor As Color?
        Public Property BackColor As Color?
    End Class

    Public Enum ParagraphAlignment
        Left
        Right
        Center
        Justify
    End Enum

    Public Enum ParagraphLineSpacing
        [Single]
        Sesquialteral
        [Double]
        Multiple
        Exactly
        AtLeast
    End Enum

    Public Class ParagraphProperties
        Friend Range As DocumentRange
        Public Property Style As ParagraphStyle
        Public Property Alignment As ParagraphAlignment?
        Public Property LineSpacingType As ParagraphLineSpacing?
        Public Property SpacingBefore As Single?
        Public Property SpacingAfter As Single?
    End Class

    Public Class ParagraphStyle
        Public Property Name As String
        Public Property Parent As ParagraphStyle
        Public Property FontName As String
        Public Property FontSize As Single
        Public Property Bold As Boolean
        Public Property Italic As Boolean
        Public Property ForeColor As Color
        Public Property Alignment As ParagraphAlignment
        Public Property LineSpacingType As ParagraphLineSpacing
        Public Property SpacingBefore As Single
        Public Property SpacingAfter As Single
    End Class

    Public Class ParagraphStyleCollection
        Inherits Collection(Of ParagraphStyle)

        Public Function CreateNew() As ParagraphStyle
            Return New ParagraphStyle()
        End Function

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ParagraphStyle
            Get
                Return Me.FirstOrDefault(Function(s) s.Name = name)
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit.API.Native
    Public Class Document
        Inherits SubDocument

        Private ReadOnly _text As New StringBuilder()
        Private ReadOnly _positions As New List(Of WeakReference)()
        Private _selection As DocumentRange

        Public ReadOnly Property Variables As New DocumentVariableCollection()
        Public ReadOnly Property Sections As New SectionCollection()
        Public ReadOnly Property ParagraphStyles As New ParagraphStyleCollection()
        Public ReadOnly Property TableStyles As New TableStyleCollection()
        Public ReadOnly Property Tables As TableCollection
        Public ReadOnly Property Shapes As New ShapeCollection()
        Public Property Unit As DevExpress.Office.DocumentUnit = DevExpress.Office.DocumentUnit.Document

        ' Raised after each change of the text.
        Friend Event TextChanged As EventHandler

        Public Sub New()
            Tables = New TableCollection(Me)
        End Sub

        Public Property Text As String
            Get
                Return _text.ToString()
            End Get
            Set(ByVal value As String)
                SetText(value)
                RaiseEvent TextChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ' Replaces the whole text; positions made earlier are kept inside it.
        Friend Sub SetText(ByVal value As String)
            _text.Clear()
            _text.Append(If(value, "").Replace(vbCrLf, vbLf))
            For Each p As DocumentPosition In LivePositions()
                p.Offset = Math.Min(p.Offset, _text.Length)
            Next
        End Sub

        Public ReadOnly Property Length As Integer
            Get
                Return _text.Length
            End Get
        End Property

        Private Function LivePositions() As List(Of DocumentPosition)
            _positions.RemoveAll(Function(w) Not w.IsAlive)
            Return _positions.Select(Function(w) TryCast(w.Target, DocumentPosition)).Where(Function(p) p IsNot Nothing).ToList()
        End Function

        Private Function NewPosition(ByVal offset As Integer, ByVal movesWithInsert As Boolean) As DocumentPosition
            Dim p As New DocumentPosition(Math.Max(0, Math.Min(offset, _text.Length)), movesWithInsert) With {.Document = Me}
            _positions.Add(New WeakReference(p))
            Return p
        End Function

        Public Overrides Function CreatePosition(ByVal offset As Integer) As DocumentPosition
            Return NewPosition(offset, False)
        End Function

        Public Function CreateRange(ByVal start As Integer, ByVal length As Integer) As DocumentRange
            Return New DocumentRange(NewPosition(start, False), NewPosition(start + length, True))
        End Function

        Public Function CreateRange(ByVal start As DocumentPosition, ByVal length As Integer) As DocumentRange
            Return CreateRange(start.Offset, length)
        End Function

        Public Overrides ReadOnly Property Range As DocumentRange
            Get
                Return CreateRange(0, _text.Length)
            End Get
        End Property

        ' A paragraph mark written at the position; the paragraph's range ends after it.
        Public Overrides Function InsertParagraph(ByVal pos As DocumentPosition) As Paragraph
            Return New Paragraph(InsertText(pos, vbLf))
        End Function

        ' A text box anchored at the position, kept among the document's shapes.
        Public Overrides Function InsertTextBox(ByVal pos As DocumentPosition) As Shape
            Dim box As New Shape() With {.Anchor = CreatePosition(pos.Offset)}
            Shapes.Add(box)
            Return box
        End Function

        Public Overrides Function GetShapes(ByVal range As DocumentRange) As ShapeCollection
            Dim found As New ShapeCollection()
            For Each box As Shape In Shapes
                If box.Anchor Is Nothing OrElse range.Contains(box.Anchor) Then found.Add(box)
            Next
            Return found
        End Function

        ' The control whose box shows the document: the box's selection is the document's.
        Friend Box As RichEditControl

        ' Moves the editing into a section's header or footer, or back into the document itself.
        Public Sub ChangeActiveDocument(ByVal document As SubDocument)
            If Box IsNot Nothing Then Box.ShowPart(DirectCast(document, Document))
        End Sub

        Public Property Selection As DocumentRange
            Get
                If Box IsNot Nothing Then Return Box.BoxSelection()
                If _selection Is Nothing Then _selection = CreateRange(_text.Length, 0)
                Return _selection
            End Get
            Set(ByVal value As DocumentRange)
                _selection = value
                If Box IsNot Nothing Then Box.ShowSelection(value)
            End Set
        End Property

        Public Property CaretPosition As DocumentPosition
            Get
                Return Selection.End
            End Get
            Set(ByVal value As DocumentPosition)
                Selection = value.Document.CreateRange(value.Offset, 0)
            End Set
        End Property

        ' Writes text at an offset; positions after it (and range ends at it) move along.
        Friend Sub InsertAt(ByVal offset As Integer, ByVal value As String)
            value = If(value, "").Replace(vbCrLf, vbLf)
            _text.Insert(offset, value)
            For Each p As DocumentPosition In LivePositions()
                If p.Offset > offset OrElse (p.Offset = offset AndAlso p.MovesWithInsert) Then p.Offset += value.Length
            Next
            RaiseEvent TextChanged(Me, EventArgs.Empty)
        End Sub

        Friend Sub RemoveAt(ByVal offset As Integer, ByVal count As Integer)
            _text.Remove(offset, count)
            For Each p As DocumentPosition In LivePositions()
                If p.Offset > offset Then p.Offset = Math.Max(offset, p.Offset - count)
            Next
            RaiseEvent TextChanged(Me, EventArgs.Empty)
        End Sub

        Public Function InsertText(ByVal pos As DocumentPosition, ByVal value As String) As DocumentRange
            Dim offset As Integer = pos.Offset
            InsertAt(offset, value)
            Return CreateRange(offset, If(value, "").Replace(vbCrLf, vbLf).Length)
        End Function

        Public Function InsertSingleLineText(ByVal pos As DocumentPosition, ByVal value As String) As DocumentRange
            Return InsertText(pos, If(value, "").Replace(vbCrLf, " ").Replace(vbLf, " "))
        End Function

        Public Function AppendText(ByVal value As String) As DocumentRange
            Return InsertText(CreatePosition(_text.Length), value)
        End Function

        ''' <summary>
        ''' Keeps only the plain text of the RTF, read through a WinForms RichTextBox, and the same
        ''' holds for InsertRtfText; DevExpress keeps the RTF's formatting as well.
        ''' </summary>
        Public Function AppendRtfText(ByVal rtf As String) As DocumentRange
            Return AppendText(RichTextConverter.RtfToText(rtf))
        End Function

        Public Function InsertRtfText(ByVal pos As DocumentPosition, ByVal rtf As String) As DocumentRange
            Return InsertText(pos, RichTextConverter.RtfToText(rtf))
        End Function

        Public Function GetText(ByVal range As DocumentRange) As String
            Return _text.ToString(range.Start.Offset, range.Length)
        End Function

        Public Sub Delete(ByVal range As DocumentRange)
            RemoveAt(range.Start.Offset, range.Length)
        End Sub

        Public Sub Replace(ByVal range As DocumentRange, ByVal value As String)
            Dim offset As Integer = range.Start.Offset
            RemoveAt(offset, range.Length)
            InsertAt(offset, value)
            ' In a box the caret stands after the text put in, as after typing it.
            If Box IsNot Nothing Then CaretPosition = CreatePosition(offset + If(value, "").Replace(vbCrLf, vbLf).Length)
        End Sub

        Private Function Pattern(ByVal find As String, ByVal options As SearchOptions) As Regex
            Dim p As String = Regex.Escape(find.Replace(vbCrLf, vbLf))
            If (options And SearchOptions.WholeWord) <> 0 Then p = "(?<!\w)" & p & "(?!\w)"
            Return New Regex(p, If((options And SearchOptions.CaseSensitive) <> 0, RegexOptions.None, RegexOptions.IgnoreCase))
        End Function

        ' Replaces every match; returns how many were replaced.
        Public Function ReplaceAll(ByVal find As String, ByVal replaceWith As String, ByVal options As SearchOptions) As Integer
            Dim matches As MatchCollection = Pattern(find, options).Matches(_text.ToString())
            For i As Integer = matches.Count - 1 To 0 Step -1
                RemoveAt(matches(i).Index, matches(i).Length)
                InsertAt(matches(i).Index, If(replaceWith, ""))
            Next
            Return matches.Count
        End Function

        Public Function StartSearch(ByVal find As String) As ISearchResult
            Return StartSearch(find, SearchOptions.None, SearchDirection.Forward, Range)
        End Function

        Public Function StartSearch(ByVal find As String, ByVal options As SearchOptions, ByVal direction As SearchDirection, ByVal limits As DocumentRange) As ISearchResult
            Return New SearchResult(Me, Pattern(find, options), direction, limits)
        End Function

        Public Function FindAll(ByVal find As String, ByVal options As SearchOptions) As DocumentRange()
            Return Pattern(find, options).Matches(_text.ToString()).Cast(Of Match)().Select(Function(m) CreateRange(m.Index, m.Length)).ToArray()
        End Function

        ''' <summary>
        ''' Does nothing here, so every change shows at once and raises TextChanged each time; in
        ''' DevExpress, changes made between BeginUpdate and EndUpdate are held back and shown as
        ''' one update.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub

        Public Function BeginUpdateCharacters(ByVal range As DocumentRange) As CharacterProperties
            Return New CharacterProperties() With {.Range = range}
        End Function

        ''' <summary>
        ''' Does nothing in this stub, so the values set on the properties object stay there and
        ''' never reach the range's characters; in DevExpress, ending the update applies them to the
        ''' range.
        ''' </summary>
        Public Sub EndUpdateCharacters(ByVal properties As CharacterProperties)
        End Sub

        Public Function BeginUpdateParagraphs(ByVal range As DocumentRange) As ParagraphProperties
            Return New ParagraphProperties() With {.Range = range}
        End Function

        ''' <summary>
        ''' Empty as well, so no alignment, spacing or style reaches the paragraphs, unlike
        ''' DevExpress, which applies them to the range when the update ends.
        ''' </summary>
        Public Sub EndUpdateParagraphs(ByVal properties As ParagraphProperties)
        End Sub

        Private Class SearchResult
            Implements ISearchResult

            Private ReadOnly _document As Document
            Private ReadOnly _pattern As Regex
            Private ReadOnly _direction As SearchDirection
            Private ReadOnly _limits As DocumentRange
            Private _current As DocumentRange

            Public Sub New(ByVal document As Document, ByVal pattern As Regex, ByVal direction As SearchDirection, ByVal limits As DocumentRange)
                _document = document
                _pattern = pattern
                _direction = direction
                _limits = limits
            End Sub

            Public ReadOnly Property CurrentResult As DocumentRange Implements ISearchResult.CurrentResult
                Get
                    Return _current
                End Get
            End Property

            Public Function FindNext() As Boolean Implements ISearchResult.FindNext
                Dim text As String = _document.GetText(_limits)
                Dim matches As List(Of Match) = _pattern.Matches(text).Cast(Of Match)().ToList()
                Dim baseOffset As Integer = _limits.Start.Offset
                Dim found As Match
                If _direction = SearchDirection.Forward Then
                    Dim after As Integer = If(_current Is Nothing, 0, _current.End.Offset - baseOffset)
                    found = matches.FirstOrDefault(Function(m) m.Index >= after)
                Else
                    Dim before As Integer = If(_current Is Nothing, text.Length, _current.Start.Offset - baseOffset)
                    found = matches.LastOrDefault(Function(m) m.Index + m.Length <= before)
                End If
                If found Is Nothing Then Return False
                _current = _document.CreateRange(baseOffset + found.Index, found.Length)
                Return True
            End Function

            Public Sub Replace(ByVal text As String) Implements ISearchResult.Replace
                If _current IsNot Nothing Then _document.Replace(_current, text)
            End Sub
        End Class
    End Class

    ' Turns RTF and HTML into plain text and back (the simplest readable form of each).
    Friend Module RichTextConverter
        Public Function RtfToText(ByVal rtf As String) As String
            If String.IsNullOrEmpty(rtf) Then Return ""
            Using box As New Windows.Forms.RichTextBox()
                box.Rtf = rtf
                Return box.Text
            End Using
        End Function

        Public Function TextToRtf(ByVal text As String) As String
            Dim sb As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\f0\fs22 ")
            For Each ch As Char In If(text, "").Replace(vbCrLf, vbLf)
                Select Case ch
                    Case "\"c, "{"c, "}"c
                        sb.Append("\"c).Append(ch)
                    Case ControlChars.Lf
                        sb.Append("\par ")
                    Case ControlChars.Tab
                        sb.Append("\tab ")
                    Case Else
                        If AscW(ch) > 127 Then sb.Append("\u" & AscW(ch).ToString() & "?") Else sb.Append(ch)
                End Select
            Next
            Return sb.Append("}").ToString()
        End Function

        Public Function HtmlToText(ByVal html As String) As String
            Dim body As String = Regex.Replace(If(html, ""), "(?is)<(head|style|script)[^>]*>.*?</\1>", "")
            body = Regex.Replace(body, "(?i)<br\s*/?>|</p>|</div>|</tr>|</h\d>", vbLf)
            body = Regex.Replace(body, "(?i)</td>", vbTab)
            body = Regex.Replace(body, "<[^>]+>", "")
            Return Net.WebUtility.HtmlDecode(body).Trim(ControlChars.Lf, ControlChars.Cr, " "c)
        End Function

        Public Function TextToHtml(ByVal text As String) As String
            Dim paragraphs As IEnumerable(Of String) = If(text, "").Replace(vbCrLf, vbLf).Split(ControlChars.Lf).Select(Function(p) "<p>" & Net.WebUtility.HtmlEncode(p) & "</p>")
            Return "<html><body>" & String.Join("", paragraphs) & "</body></html>"
        End Function
    End Module
End Namespace
