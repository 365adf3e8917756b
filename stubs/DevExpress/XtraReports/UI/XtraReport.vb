' Stand-in for DevExpress.XtraReports.UI.XtraReport, a renderer: the report holds its DataSource, bands, controls and
' parameters, and CreateDocument lays them out in the simplest readable form, as lines of text: the report and page
' headers, each group header, the detail band once per data row (bound texts filled from that row; a detail report
' over a relation follows with that row's child rows), the footers (a bound text with a running summary shows the sum
' of its column over the rows).
' The preview shows those lines in a window with Print... (the print dialog, then Print) and Close, Print sends them to
' the printer, ExportToPdf writes them to a PDF file (each lays the report out first unless CreateDocument has already
' done so).
' SaveLayoutToXml/LoadLayout keep and restore the controls' texts by name (in a plain XML of this stand-in's own).
' Enumerating a report gives all its controls, at every depth; FindControl looks one up by name.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports DevExpress.XtraReports.Parameters

Namespace DevExpress.XtraReports.UI
    Public Class XtraReport
        Inherits Band
        Implements IEnumerable

        Private _lines As List(Of String)
        Private _currentRow As Object
        Private _currentRows As IList

        Public ReadOnly Property Bands As New BandCollection()
        Public ReadOnly Property Parameters As New ParameterCollection()
        Public ReadOnly Property StyleSheet As New XRControlStyleSheet()
        Public ReadOnly Property FormattingRuleSheet As New FormattingRuleSheet()
        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property DataAdapter As Object
        Public Property FilterString As String
        Public Property Margins As New Margins(100, 100, 100, 100)
        Public Property PageHeight As Integer = 1100
        Public Property PageWidth As Integer = 850
        Public Property PaperKind As PaperKind = PaperKind.Letter
        Public Property Landscape As Boolean
        Public Property Version As String
        Public Property ReportUnit As Object
        Public Property ScriptLanguage As Object
        Public Property ScriptsSource As String
        Public Property RequestParameters As Boolean = True
        Public Property DisplayName As String
        Public Property Watermark As New XRControl()
        Public ReadOnly Property PrintingSystem As New XtraPrinting.PrintingSystem()

        ' The lines of the laid-out report (after CreateDocument).
        Public ReadOnly Property Lines As IList(Of String)
            Get
                If _lines Is Nothing Then CreateDocument()
                Return _lines
            End Get
        End Property

        Public Sub CreateDocument()
            _lines = New List(Of String)()
            If Not OnBeforePrint() Then Return
            RenderBands(Bands, DataSource, DataMember)
            _currentRow = Nothing
            OnAfterPrint()
        End Sub

        Private Sub RenderBands(ByVal bands As IEnumerable(Of Band), ByVal source As Object, ByVal member As String)
            Dim rows As IList = Nothing
            If source IsNot Nothing Then rows = ListBindingHelper.GetList(source, member)
            Dim outerRows As IList = _currentRows
            _currentRows = rows
            Dim order As Type() = {GetType(ReportHeaderBand), GetType(PageHeaderBand), GetType(GroupHeaderBand)}
            For Each t As Type In order
                For Each b As Band In bands.Where(Function(x) x.GetType() Is t).OrderByDescending(Function(x) x.Level)
                    RenderControl(b, FirstRow(rows))
                Next
            Next
            For Each b As Band In bands.OfType(Of DetailBand)()
                If rows Is Nothing Then
                    RenderControl(b, Nothing)
                Else
                    For Each row As Object In rows
                        RenderControl(b, row)
                        ' A detail report over "Master.Relation" lays out, under each row, that row's child rows.
                        For Each d As DetailReportBand In bands.OfType(Of DetailReportBand)().Where(Function(x) IsChildMember(x.DataMember, member))
                            If TypeOf row Is DataRowView AndAlso d.OnBeforePrint() Then RenderBands(d.Bands, DirectCast(row, DataRowView).CreateChildView(d.DataMember.Substring(member.Length + 1)), Nothing)
                        Next
                    Next
                End If
            Next
            For Each d As DetailReportBand In bands.OfType(Of DetailReportBand)().Where(Function(x) Not IsChildMember(x.DataMember, member))
                If d.OnBeforePrint() Then RenderBands(d.Bands, If(d.DataSource, source), d.DataMember)
            Next
            For Each t As Type In {GetType(GroupFooterBand), GetType(ReportFooterBand), GetType(PageFooterBand)}
                For Each b As Band In bands.Where(Function(x) x.GetType() Is t)
                    RenderControl(b, FirstRow(rows))
                Next
            Next
            _currentRows = outerRows
        End Sub

        Private Shared Function IsChildMember(ByVal dataMember As String, ByVal member As String) As Boolean
            Return Not String.IsNullOrEmpty(member) AndAlso dataMember IsNot Nothing AndAlso dataMember.StartsWith(member & ".", StringComparison.OrdinalIgnoreCase)
        End Function

        Private Shared Function FirstRow(ByVal rows As IList) As Object
            Return If(rows Is Nothing OrElse rows.Count = 0, Nothing, rows(0))
        End Function

        ' Controls on the same line (same top) are joined left to right; tables give one line per row.
        Private Sub RenderControl(ByVal control As XRControl, ByVal row As Object)
            _currentRow = row
            If Not control.Visible OrElse Not control.OnBeforePrint() Then Return
            Dim children As IEnumerable(Of XRControl) = control.Controls.OrderBy(Function(c) c.LocationFloat.Y).ThenBy(Function(c) c.LocationFloat.X)
            Dim texts As New List(Of String)()
            Dim top As Single = Single.NaN
            For Each c As XRControl In children
                If TypeOf c Is XRTable OrElse TypeOf c Is XRPanel OrElse c.Controls.Count > 0 Then
                    FlushLine(texts)
                    If TypeOf c Is XRTable Then
                        For Each r As XRTableRow In DirectCast(c, XRTable).Rows
                            If r.Visible AndAlso r.OnBeforePrint() Then
                                _lines.Add(String.Join("  ", r.Cells.Where(Function(x) x.Visible AndAlso x.OnBeforePrint()).Select(Function(x) CellText(x, row))))
                            End If
                        Next
                    Else
                        RenderControl(c, row)
                    End If
                    Continue For
                End If
                If Not c.Visible OrElse Not c.OnBeforePrint() Then Continue For
                If texts.Count > 0 AndAlso c.LocationFloat.Y <> top Then FlushLine(texts)
                top = c.LocationFloat.Y
                texts.Add(TextOf(c, row))
            Next
            FlushLine(texts)
        End Sub

        Private Sub FlushLine(ByVal texts As List(Of String))
            Dim line As String = String.Join("  ", texts.Where(Function(t) t.Length > 0))
            If line.Length > 0 Then _lines.AddRange(line.Split({vbCrLf, vbLf}, StringSplitOptions.None))
            texts.Clear()
        End Sub

        ' A table cell shows the controls it holds, else its own text.
        Private Function CellText(ByVal cell As XRTableCell, ByVal row As Object) As String
            If cell.Controls.Count = 0 Then Return TextOf(cell, row)
            Return String.Join(" ", cell.Controls.Where(Function(c) c.Visible AndAlso c.OnBeforePrint()).Select(Function(c) TextOf(c, row)))
        End Function

        ' A control's text: its "Text" binding's value from the row (formatted), else the text it holds.
        Private Function TextOf(ByVal c As XRControl, ByVal row As Object) As String
            Dim text As String = c.Text
            Dim binding As XRBinding = c.DataBindings("Text")
            If binding IsNot Nothing AndAlso c.Summary.Running IsNot Nothing AndAlso Not Equals(c.Summary.Running, SummaryRunning.None) Then
                ' A running summary: the sum of the bound column over the rows (one group, one page here).
                Dim total As Decimal = 0
                For Each r As Object In If(_currentRows, New Object() {})
                    Dim value As Object = ValueOf(r, binding.DataMember, _currentRows)
                    If value IsNot Nothing AndAlso Not IsDBNull(value) Then total += CDec(value)
                Next
                text = String.Format(If(String.IsNullOrEmpty(c.Summary.FormatString), "{0}", c.Summary.FormatString), total)
            ElseIf binding IsNot Nothing Then
                Dim rows As IList = If(binding.DataSource Is Nothing, _currentRows, ListBindingHelper.GetList(binding.DataSource))
                Dim value As Object = ValueOf(If(binding.DataSource Is Nothing, row, FirstRow(rows)), binding.DataMember, rows)
                If value Is Nothing OrElse IsDBNull(value) Then
                    text = ""
                ElseIf String.IsNullOrEmpty(binding.FormatString) Then
                    text = value.ToString()
                Else
                    text = String.Format(binding.FormatString, value)
                End If
            ElseIf TypeOf c Is XRRichText AndAlso Not String.IsNullOrEmpty(DirectCast(c, XRRichText).Rtf) Then
                Using box As New RichTextBox()
                    box.Rtf = DirectCast(c, XRRichText).Rtf
                    text = box.Text
                End Using
            ElseIf TypeOf c Is XRPageInfo Then
                ' The date and time, or the page number (the report is laid out as one page).
                Dim info As XRPageInfo = DirectCast(c, XRPageInfo)
                If Equals(info.PageInfo, XtraPrinting.PageInfo.DateTime) Then
                    text = String.Format(If(info.Format, "{0}"), Date.Now)
                Else
                    text = String.Format(If(info.Format, "{0}"), 1, 1)
                End If
            End If
            c.Text = text
            Return If(text, "")
        End Function

        ' The row's value for a data member; "Table.Column" names are read by their last part, and a relation between them
        ' ("Table.Relation.Column") by the row's first child row over it. A list that describes its rows' fields (an
        ' XPView's) gives them.
        Private Shared Function ValueOf(ByVal row As Object, ByVal member As String, ByVal rows As IList) As Object
            If row Is Nothing OrElse String.IsNullOrEmpty(member) Then Return Nothing
            Dim parts As String() = member.Split("."c)
            For i As Integer = 1 To parts.Length - 2
                Dim view As DataRowView = TryCast(row, DataRowView)
                If view Is Nothing OrElse Not view.Row.Table.ChildRelations.Contains(parts(i)) Then Continue For
                Dim children As DataView = view.CreateChildView(parts(i))
                If children.Count = 0 Then Return Nothing
                row = children(0)
                rows = children
            Next
            Dim name As String = parts(parts.Length - 1)
            Dim p As PropertyDescriptor = If(TypeOf rows Is ITypedList, DirectCast(rows, ITypedList).GetItemProperties(Nothing), TypeDescriptor.GetProperties(row)).Find(name, True)
            Return If(p Is Nothing, Nothing, p.GetValue(row))
        End Function

        ' The value in the row being laid out (in a band's BeforePrint), else in the first row.
        Public Function GetCurrentColumnValue(ByVal columnName As String) As Object
            If _currentRow IsNot Nothing Then Return ValueOf(_currentRow, columnName, _currentRows)
            Dim rows As IList = If(DataSource Is Nothing, Nothing, ListBindingHelper.GetList(DataSource, DataMember))
            Return ValueOf(FirstRow(rows), columnName, rows)
        End Function

        Public Sub ShowPreview()
            PreviewForm().Show()
        End Sub

        Public Sub ShowPreviewDialog()
            Using f As Form = PreviewForm()
                f.ShowDialog()
            End Using
        End Sub

        Public Sub ShowRibbonPreview()
            ShowPreview()
        End Sub

        Public Sub ShowRibbonPreviewDialog(Optional ByVal lookAndFeel As Object = Nothing)
            ShowPreviewDialog()
        End Sub

        Private Function PreviewForm() As Form
            If _lines Is Nothing Then CreateDocument()
            Dim f As New Form() With {.Text = If(DisplayName, If(Name, Me.GetType().Name)) & " - Print Preview", .Width = 800, .Height = 900}
            f.Controls.Add(New TextBox() With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill,
                                               .Font = New Font(FontFamily.GenericMonospace, 9), .Text = String.Join(vbCrLf, Lines)})
            Dim bar As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
            bar.Items.Add("&Print...", Nothing, Sub(s, a) PrintDlg())
            bar.Items.Add("&Close", Nothing, Sub(s, a) f.Close())
            f.Controls.Add(bar)
            Return f
        End Function

        ' The print dialog, then printing to the printer picked when it is confirmed.
        Private Sub PrintDlg()
            Using dialog As New PrintDialog() With {.UseEXDialog = True}
                If dialog.ShowDialog() = DialogResult.OK Then Print(dialog.PrinterSettings.PrinterName)
            End Using
        End Sub

        Public Sub Print(Optional ByVal printerName As String = Nothing)
            If _lines Is Nothing Then CreateDocument()
            Dim index As Integer = 0
            Using doc As New PrintDocument()
                If Not String.IsNullOrEmpty(printerName) Then doc.PrinterSettings.PrinterName = printerName
                PrintingSystem.OnStartPrint(doc)
                AddHandler doc.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        Dim font As New Font(FontFamily.GenericMonospace, 9)
                        Dim y As Single = e.MarginBounds.Top
                        While index < _lines.Count AndAlso y + font.Height <= e.MarginBounds.Bottom
                            e.Graphics.DrawString(_lines(index), font, Brushes.Black, e.MarginBounds.Left, y)
                            y += font.Height
                            index += 1
                        End While
                        e.HasMorePages = index < _lines.Count
                    End Sub
                doc.Print()
            End Using
        End Sub

        Public Sub ExportToPdf(ByVal path As String)
            If _lines Is Nothing Then CreateDocument()
            TextPdfWriter.Write(path, _lines)
        End Sub

        Public Sub ExportToPdf(ByVal stream As Stream)
            If _lines Is Nothing Then CreateDocument()
            TextPdfWriter.Write(stream, _lines)
        End Sub

        Private Iterator Function AllControls(ByVal controls As IEnumerable(Of XRControl)) As IEnumerable(Of XRControl)
            For Each c As XRControl In controls
                Yield c
                For Each child As XRControl In AllControls(c.Controls)
                    Yield child
                Next
                If TypeOf c Is XRTable Then
                    For Each r As XRTableRow In DirectCast(c, XRTable).Rows
                        Yield r
                        For Each cell As XRTableCell In r.Cells
                            Yield cell
                        Next
                    Next
                End If
            Next
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return AllControls(Bands).GetEnumerator()
        End Function

        Public Function FindControl(ByVal name As String, ByVal ignoreCase As Boolean) As XRControl
            Dim comparison As StringComparison = If(ignoreCase, StringComparison.OrdinalIgnoreCase, StringComparison.Ordinal)
            Return AllControls(Bands).FirstOrDefault(Function(c) String.Equals(c.Name, name, comparison))
        End Function

        Public Sub SaveLayoutToXml(ByVal path As String)
            Dim root As New XElement("Report", AllControls(Bands).Where(Function(c) Not String.IsNullOrEmpty(c.Name)).Select(Function(c) New XElement("Control", New XAttribute("Name", c.Name), New XAttribute("Text", If(c.Text, "")))))
            root.Save(path)
        End Sub

        Public Sub SaveLayout(ByVal path As String)
            SaveLayoutToXml(path)
        End Sub

        ' Restores the controls' texts saved by SaveLayoutToXml; any other file leaves the designed report as it is.
        Public Sub LoadLayout(ByVal path As String)
            Dim root As XElement
            Try
                root = XElement.Load(path)
            Catch ex As Exception When TypeOf ex Is Xml.XmlException OrElse TypeOf ex Is IOException
                Return
            End Try
            Dim byName As Dictionary(Of String, XRControl) = AllControls(Bands).Where(Function(c) Not String.IsNullOrEmpty(c.Name)).GroupBy(Function(c) c.Name).ToDictionary(Function(g) g.Key, Function(g) g.First())
            For Each e As XElement In root.Elements("Control")
                Dim c As XRControl = Nothing
                If byName.TryGetValue(CStr(e.Attribute("Name")), c) Then c.Text = CStr(e.Attribute("Text"))
            Next
        End Sub
    End Class
End Namespace
