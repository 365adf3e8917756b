' Stand-in for DevExpress.XtraRichEdit's printing, a renderer: the editor prints its text's lines, as many pages as they
' take, with the text boxes anchored on each page drawn at their offsets from its edge (document units, 1/300 inch). Its
' print preview draws those pages itself on A4 paper, so that it needs no printer (Mono's print preview asks the
' printer for its paper); printing from it does.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports DevExpress.XtraRichEdit.API.Native

Namespace DevExpress.XtraRichEdit
    Friend Class RichEditPrintDocument
        Inherits PrintDocument

        Private ReadOnly _document As Document
        Private ReadOnly _font As Font
        Private _lines As String()
        Private _index As Integer
        Private _page As Integer

        Public Sub New(ByVal document As Document, ByVal font As Font)
            _document = document
            _font = font
            StartPages()
        End Sub

        Private Sub StartPages()
            _lines = _document.Text.Split(ControlChars.Lf)
            _index = 0
            _page = 0
        End Sub

        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            StartPages()
            MyBase.OnBeginPrint(e)
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            e.HasMorePages = DrawPage(e.Graphics, e.PageBounds, e.MarginBounds)
            MyBase.OnPrintPage(e)
        End Sub

        ' Draws the next page (bounds in hundredths of an inch); True while pages follow.
        Private Function DrawPage(ByVal g As Graphics, ByVal pageBounds As Rectangle, ByVal marginBounds As Rectangle) As Boolean
            For Each box As Shape In _document.Shapes
                Dim before As String = _document.Text.Substring(0, If(box.Anchor Is Nothing, 0, box.Anchor.ToInt()))
                If before.Count(Function(c) c = ChrW(12)) <> _page Then Continue For
                Dim bounds As New RectangleF(pageBounds.Left + box.Offset.X / 3, pageBounds.Top + box.Offset.Y / 3, box.Size.Width / 3, box.Size.Height / 3)
                If box.Line.Thickness > 0 AndAlso box.Line.Color.A > 0 Then g.DrawRectangle(New Pen(box.Line.Color), Rectangle.Round(bounds))
                g.DrawString(box.TextBox.Document.Text.Replace(vbLf, vbCrLf), _font, Brushes.Black, bounds)
            Next
            _page += 1
            Dim y As Single = marginBounds.Top
            While _index < _lines.Length AndAlso y + _font.Height <= marginBounds.Bottom
                Dim line As String = _lines(_index)
                _index += 1
                If line.StartsWith(ChrW(12)) Then Exit While
                g.DrawString(line, _font, Brushes.Black, marginBounds.Left, y)
                y += _font.Height
            End While
            Return _index < _lines.Length
        End Function

        ' The pages on A4 paper with inch margins, drawn without a printer (as the component print preview draws its
        ' pages): one picture a page, a pixel a hundredth of an inch.
        Friend Function PreviewPages() As List(Of Bitmap)
            StartPages()
            Return XtraPrinting.PagePreview.Drawn(New Size(827, 1169), New Margins(100, 100, 100, 100), Sub(s, e) e.HasMorePages = DrawPage(e.Graphics, e.PageBounds, e.MarginBounds))
        End Function
    End Class

    ' The print preview: the document's pages one under another, and Print, which prints the document.
    Public Class RichEditPrintPreviewForm
        Inherits Form

        Private ReadOnly _pages As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = SystemColors.AppWorkspace}
        Private _printDocument As PrintDocument

        Public Sub New()
            Text = "Print Preview"
            Size = New Size(900, 760)
            StartPosition = FormStartPosition.CenterParent
            Dim bar As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
            bar.Items.Add("Print", Nothing, AddressOf PrintClick)
            bar.Items.Add("Close", Nothing, Sub() Close())
            Controls.Add(_pages)
            Controls.Add(bar)
        End Sub

        Public Property Document As PrintDocument
            Get
                Return _printDocument
            End Get
            Set(ByVal value As PrintDocument)
                _printDocument = value
                _pages.Controls.Clear()
                Dim pages As RichEditPrintDocument = TryCast(value, RichEditPrintDocument)
                If pages Is Nothing Then Return
                For Each page As Bitmap In pages.PreviewPages()
                    _pages.Controls.Add(New PictureBox With {.Image = page, .SizeMode = PictureBoxSizeMode.AutoSize, .Margin = New Padding(12)})
                Next
            End Set
        End Property

        Private Sub PrintClick(ByVal sender As Object, ByVal e As EventArgs)
            Try
                _printDocument.Print()
            Catch ex As Exception
                MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
    End Class
End Namespace
