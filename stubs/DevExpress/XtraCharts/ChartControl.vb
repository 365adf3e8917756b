' Stand-in for DevExpress.XtraCharts, a chart renderer: a ChartControl is a Windows Forms Control that holds the series,
' titles, diagram and constant lines the program gives it and paints them in the simplest readable form: the titles,
' each series' points (its own, or the rows of its DataSource, else the chart's, read through ArgumentDataMember and the
' first ValueDataMembers column) as a polyline in a line view and as labelled bars in any other, each series' name, and
' the constant lines with their titles. Styling settings are plain.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraCharts
    Public Enum ViewType
        Bar
        Line
        Pie
        Point
        Area
    End Enum

    Public Enum ScaleType
        Qualitative
        Numerical
        DateTime
        Auto
    End Enum

    Public Enum DashStyle
        Empty
        Solid
        Dash
        Dot
        DashDot
        DashDotDot
    End Enum

    Public Enum ConstantLineTitleAlignment
        Near
        Far
    End Enum

    Public Class ChartElement
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SeriesPoint
        Public Sub New(ByVal argument As Object, ByVal values As Object())
            Me.Argument = argument
            Me.Values = values
        End Sub

        Public Property Argument As Object
        Public Property Values As Object()
    End Class

    Public Class SeriesPointCollection
        Inherits Collection(Of SeriesPoint)

        Public Sub AddRange(ByVal points As SeriesPoint())
            For Each p In points
                Add(p)
            Next
        End Sub
    End Class

    Public Class ValueDataMemberCollection
        Inherits Collection(Of String)

        Public Sub AddRange(ByVal members As String())
            For Each m In members
                Add(m)
            Next
        End Sub
    End Class

    Public Class SeriesLabelBase
        Inherits ChartElement
        Public Property LineVisible As Boolean
        Public Property Antialiasing As Boolean
        Public Property ResolveOverlappingMode As ResolveOverlappingMode
        Public ReadOnly Property PointOptions As PointOptions

        Public Sub New()
            Me.New(New PointOptions())
        End Sub

        Protected Sub New(ByVal pointOptions As PointOptions)
            Me.PointOptions = pointOptions
        End Sub
    End Class

    Public Class PointSeriesLabel
        Inherits SeriesLabelBase
    End Class

    Public Enum PieSeriesLabelPosition
        Inside
        Outside
        TwoColumns
        Radial
        Tangent
    End Enum

    ' A pie's label: where its texts go, and pie point options (argument or value, as percents).
    Public Class PieSeriesLabel
        Inherits SeriesLabelBase
        Public Sub New()
            MyBase.New(New PiePointOptions())
        End Sub
        Public Property Position As PieSeriesLabelPosition
    End Class

    Public Class SeriesViewBase
        Inherits ChartElement
    End Class

    ' A view drawn on an X/Y diagram, with its two axes.
    Public Class XYDiagramSeriesViewBase
        Inherits SeriesViewBase
        Public ReadOnly Property AxisX As New Axis()
        Public ReadOnly Property AxisY As New Axis()
    End Class

    Public Class MarkerOptions
        Public Property Color As Color
        Public Property BorderColor As Color
        Public Property Size As Integer = 8
        Public Property Visible As Boolean = True
    End Class

    Public Class LineSeriesView
        Inherits XYDiagramSeriesViewBase
        Public Property MarkerVisibility As DefaultBoolean
        Public Property Color As Color
        Public ReadOnly Property LineMarkerOptions As New MarkerOptions()
    End Class

    Public Class PieSeriesView
        Inherits SeriesViewBase
        Public Property ExplodeMode As Integer
        Public Property RuntimeExploding As Boolean
    End Class

    Public Class TopNOptions
        Public Property Enabled As Boolean
        Public Property Count As Integer = 5
        Public Property ShowOthers As Boolean = True
        Public Property OthersArgument As String = "Others"
    End Class

    Public Enum NumericFormat
        General
        Scientific
        FixedPoint
        Currency
        Percent
        Number
    End Enum

    Public Class NumericOptions
        Public Property Format As NumericFormat
        Public Property Precision As Integer = 2
    End Class

    Public Class PointOptions
        Public Property Pattern As String
        Public ReadOnly Property ValueNumericOptions As New NumericOptions()
    End Class

    Public Enum PointView
        Undefined
        Values
        Argument
        ArgumentAndValues
        SeriesName
    End Enum

    Public Class PercentOptions
        Public Property ValueAsPercent As Boolean = True
    End Class

    Public Class PiePointOptions
        Inherits PointOptions
        Public Property PointView As PointView
        Public ReadOnly Property PercentOptions As New PercentOptions()
    End Class

    Public Enum ResolveOverlappingMode
        None
        [Default]
        HideOverlapped
        JustifyAroundPoint
        JustifyAllAroundPoint
    End Enum

    Public Enum SeriesSelectionMode
        [Single]
        Series
        Point
        Argument
    End Enum

    Public Enum LegendAlignmentHorizontal
        Left
        LeftOutside
        Center
        Right
        RightOutside
    End Enum

    Public Enum LegendAlignmentVertical
        Top
        TopOutside
        Center
        Bottom
        BottomOutside
    End Enum

    Public Class SeriesBase
        Inherits ChartElement
        Private _label As SeriesLabelBase

        ' The label that goes with the view (a pie view's label is a PieSeriesLabel) unless one is given.
        Public Property Label As SeriesLabelBase
            Get
                If _label Is Nothing Then _label = If(TypeOf View Is PieSeriesView, New PieSeriesLabel(), CType(New PointSeriesLabel(), SeriesLabelBase))
                Return _label
            End Get
            Set(ByVal value As SeriesLabelBase)
                _label = value
            End Set
        End Property
        Public Property View As SeriesViewBase = New LineSeriesView()
    End Class

    Public Class Series
        Inherits SeriesBase

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The viewType argument is ignored, so the series keeps the LineSeriesView that View
        ''' starts with. DevExpress creates a view of the given type, such as a PieSeriesView for
        ''' ViewType.Pie, so code that casts View after this constructor sees a different type with
        ''' this stub.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal viewType As ViewType)
            Me.Name = name
        End Sub

        Public Property Name As String
        Public Property LegendText As String
        Public Property Visible As Boolean = True
        Public Property LabelsVisibility As DefaultBoolean
        Public ReadOnly Property TopNOptions As New TopNOptions()
        Public ReadOnly Property LegendPointOptions As New PointOptions()
        Public Property DataSource As Object
        Public Property ArgumentDataMember As String
        Public Property ArgumentScaleType As ScaleType
        Public Property ValueScaleType As ScaleType
        Public ReadOnly Property ValueDataMembers As New ValueDataMemberCollection()
        Public ReadOnly Property Points As New SeriesPointCollection()

        ' The points drawn: from the data source when one is bound (the chart's when the series has none), else the
        ' points the program added; their arguments' texts go to arguments.
        Public Function GetPlottedPoints(ByVal chartDataSource As Object, ByVal arguments As List(Of String)) As List(Of PointF)
            Dim result As New List(Of PointF)
            Dim source = If(DataSource, chartDataSource)
            ' TopNOptions are never read here, so every row or point is plotted. In DevExpress,
            ' when TopNOptions.Enabled is set, only the Count largest points are kept, and the
            ' rest are gathered under OthersArgument when ShowOthers is true.
            If source IsNot Nothing AndAlso ValueDataMembers.Count > 0 Then
                Dim list = ListBindingHelper.GetList(source)
                Dim rows = TryCast(list, System.Collections.IEnumerable)
                If rows IsNot Nothing Then
                    Dim props = ListBindingHelper.GetListItemProperties(source)
                    Dim argProp = If(String.IsNullOrEmpty(ArgumentDataMember), Nothing, props.Find(ArgumentDataMember, True))
                    Dim valProp = props.Find(ValueDataMembers(0), True)
                    If valProp Is Nothing Then Return result
                    Dim index = 0
                    For Each row In rows
                        Dim arg = If(argProp Is Nothing, CObj(index), argProp.GetValue(row))
                        AddPoint(result, arguments, arg, valProp.GetValue(row), index)
                        index += 1
                    Next
                End If
            Else
                For i = 0 To Points.Count - 1
                    Dim v = If(Points(i).Values IsNot Nothing AndAlso Points(i).Values.Length > 0, Points(i).Values(0), Nothing)
                    AddPoint(result, arguments, Points(i).Argument, v, i)
                Next
            End If
            Return result
        End Function

        Private Shared Sub AddPoint(ByVal result As List(Of PointF), ByVal arguments As List(Of String), ByVal arg As Object, ByVal value As Object, ByVal index As Integer)
            If value Is Nothing OrElse IsDBNull(value) Then Return
            Dim x As Single
            If TypeOf arg Is Date Then
                x = CSng(CDate(arg).ToOADate())
            ElseIf arg IsNot Nothing AndAlso Not IsDBNull(arg) AndAlso IsNumeric(arg) Then
                x = CSng(arg)
            Else
                x = index
            End If
            result.Add(New PointF(x, CSng(value)))
            arguments.Add(Convert.ToString(arg))
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Public Event Changed As EventHandler

        ' The series of that name (Nothing when there is none).
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Series
            Get
                Return Me.FirstOrDefault(Function(s) s.Name = name)
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class Title
        Inherits ChartElement
        Public Property Text As String
        Public Property Font As Font
        Public Property TextColor As Color = Color.Black
        Public Property Visible As Boolean = True
        Public Property Antialiasing As Boolean
    End Class

    Public Class ChartTitle
        Inherits Title
    End Class

    Public Class ChartTitleCollection
        Inherits Collection(Of ChartTitle)

        Public Sub AddRange(ByVal titles As ChartTitle())
            For Each t In titles
                Add(t)
            Next
        End Sub
    End Class

    Public Class ConstantLineTitle
        Inherits Title
        Public Property ShowBelowLine As Boolean
        Public Property Alignment As ConstantLineTitleAlignment
    End Class

    Public Class LineStyle
        Public Property DashStyle As DashStyle
        Public Property Thickness As Integer = 1
    End Class

    Public Class ConstantLine
        Inherits ChartElement

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public Property Name As String
        Public Property AxisValue As Object
        Public Property Visible As Boolean = True
        Public Property ShowInLegend As Boolean
        Public Property ShowBehind As Boolean
        Public Property Color As Color = Color.Gray
        Public ReadOnly Property Title As New ConstantLineTitle()
        Public ReadOnly Property LineStyle As New LineStyle()
    End Class

    Public Class ElementVisibility
        Public Property Visible As Boolean
    End Class

    Public Class AxisLabel
        Public Property Angle As Integer
        Public Property EnableAntialiasing As DefaultBoolean
    End Class

    Public Class ScrollingRange
        Public Property SideMarginsEnabled As Boolean
    End Class

    Public Class AxisRange
        Public Property SideMarginsEnabled As Boolean
        Public ReadOnly Property ScrollingRange As New ScrollingRange()
    End Class

    Public Class AxisTitle
        Inherits Title
    End Class

    Public Class Axis
        Public ReadOnly Property Title As New AxisTitle()
        Public ReadOnly Property GridLines As New ElementVisibility()
        Public ReadOnly Property Tickmarks As New ElementVisibility()
        Public ReadOnly Property Label As New AxisLabel()
        Public ReadOnly Property Range As New AxisRange()
        Public ReadOnly Property ConstantLines As New Collection(Of ConstantLine)
        Public Property VisibleInPanesSerializable As String
    End Class

    Public Class Diagram
        Inherits ChartElement
    End Class

    Public Class XYDiagram
        Inherits Diagram
        Public ReadOnly Property AxisX As New Axis()
        Public ReadOnly Property AxisY As New Axis()
    End Class

    Public Class Legend
        Public Property Visible As Boolean = True
        Public Property AlignmentHorizontal As LegendAlignmentHorizontal = LegendAlignmentHorizontal.RightOutside
        Public Property AlignmentVertical As LegendAlignmentVertical
    End Class

    Public Class HotTrackEventArgs
        Inherits System.ComponentModel.CancelEventArgs
        Public Sub New(ByVal obj As Object)
            [Object] = obj
        End Sub
        Public ReadOnly Property [Object] As Object
        Public Property AdditionalObject As Object
    End Class

    Public Delegate Sub HotTrackEventHandler(ByVal sender As Object, ByVal e As HotTrackEventArgs)

    Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' Neither event is raised anywhere in this stub, whatever RuntimeHitTesting and
        ''' RuntimeSelection are set to. DevExpress raises them as the mouse moves over or clicks
        ''' chart elements.
        ''' </summary>
        Public Event ObjectSelected As HotTrackEventHandler
        Public Event ObjectHotTracked As HotTrackEventHandler
        Public Property RuntimeHitTesting As Boolean
        Public Property RuntimeSelection As Boolean
        Public Property RuntimeSeriesSelectionMode As SeriesSelectionMode
        Private _dataSource As Object

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                _dataSource = value
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property IsPrintingAvailable As Boolean
            Get
                ' This is always True here. DevExpress reports whether its printing library can be
                ' loaded.
                Return True
            End Get
        End Property

        Public Function GetSeriesByName(ByVal name As String) As Series
            Return _series(name)
        End Function

        ''' <summary>
        ''' This does nothing in this stub. DevExpress clears the chart's selected elements.
        ''' </summary>
        Public Sub ClearSelection()
        End Sub

        ''' <summary>
        ''' The clearHotTracking argument is ignored here.
        ''' </summary>
        Public Sub ClearSelection(ByVal clearHotTracking As Boolean)
            ClearSelection()
        End Sub

        Public Sub ShowPrintPreview()
            Dim link As New XtraPrinting.PrintableComponentLink(New XtraPrinting.PrintingSystem()) With {.Component = Me}
            link.ShowPreviewDialog()
        End Sub

        Private ReadOnly _series As New SeriesCollection()

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
            BackColor = Color.White
            AddHandler _series.Changed, Sub() Invalidate()
        End Sub

        Public ReadOnly Property Series As SeriesCollection
            Get
                Return _series
            End Get
        End Property

        Public WriteOnly Property SeriesSerializable As Series()
            Set(ByVal value As Series())
                _series.Clear()
                For Each s In value
                    _series.Add(s)
                Next
            End Set
        End Property

        Public ReadOnly Property SeriesTemplate As New SeriesBase()
        Public ReadOnly Property Titles As New ChartTitleCollection()
        Public ReadOnly Property Legend As New Legend()
        Public Property Diagram As Diagram = New XYDiagram()

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Public Sub ExportToImage(ByVal stream As System.IO.Stream, ByVal format As System.Drawing.Imaging.ImageFormat)
            Using bmp As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
                Using g = Graphics.FromImage(bmp)
                    Render(g, New Rectangle(0, 0, bmp.Width, bmp.Height))
                End Using
                bmp.Save(stream, format)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Render(e.Graphics, ClientRectangle)
        End Sub

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.DarkOrange, Color.MediumPurple}

        ' Titles on top, then a plot box scaled to all the points and constant lines, then a legend line.
        Private Sub Render(ByVal g As Graphics, ByVal bounds As Rectangle)
            g.Clear(BackColor)
            Dim top = bounds.Top + 4
            For Each t In Titles
                If Not t.Visible OrElse String.IsNullOrEmpty(t.Text) Then Continue For
                Dim f = If(t.Font, Font)
                Dim size = g.MeasureString(t.Text, f)
                Using b As New SolidBrush(t.TextColor)
                    g.DrawString(t.Text, f, b, bounds.Left + (bounds.Width - size.Width) / 2, top)
                End Using
                top += CInt(size.Height) + 2
            Next
            Dim plot = Rectangle.FromLTRB(bounds.Left + 40, top + 4, bounds.Right - 10, bounds.Bottom - 24)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            g.DrawRectangle(Pens.Gray, plot)

            Dim lines As New List(Of List(Of PointF))
            Dim arguments As New List(Of List(Of String))
            For Each s In _series
                arguments.Add(New List(Of String))
                lines.Add(If(s.Visible, s.GetPlottedPoints(DataSource, arguments.Last()), New List(Of PointF)))
            Next
            Dim constants As New List(Of ConstantLine)
            Dim xy = TryCast(Diagram, XYDiagram)
            If xy IsNot Nothing Then
                For Each c In xy.AxisY.ConstantLines
                    If c.Visible AndAlso c.AxisValue IsNot Nothing AndAlso IsNumeric(c.AxisValue) Then constants.Add(c)
                Next
            End If
            Dim all = lines.SelectMany(Function(l) l).ToList()
            If all.Count = 0 AndAlso constants.Count = 0 Then Return
            Dim minX = If(all.Count > 0, all.Min(Function(p) p.X), 0.0F)
            Dim maxX = If(all.Count > 0, all.Max(Function(p) p.X), 1.0F)
            Dim ys = all.Select(Function(p) p.Y).Concat(constants.Select(Function(c) CSng(c.AxisValue))).ToList()
            Dim minY = Math.Min(0.0F, ys.Min())
            Dim maxY = ys.Max()
            If maxX <= minX Then maxX = minX + 1
            If maxY <= minY Then maxY = minY + 1
            Dim toScreen = Function(p As PointF) New PointF(plot.Left + (p.X - minX) / (maxX - minX) * plot.Width,
                                                           plot.Bottom - (p.Y - minY) / (maxY - minY) * plot.Height)
            g.DrawString(maxY.ToString("0.##"), Font, Brushes.Black, bounds.Left + 2, plot.Top)
            g.DrawString(minY.ToString("0.##"), Font, Brushes.Black, bounds.Left + 2, plot.Bottom - Font.Height)

            For Each c In constants
                Dim y = toScreen(New PointF(minX, CSng(c.AxisValue))).Y
                Using pen As New Pen(c.Color, Math.Max(1, c.LineStyle.Thickness))
                    ' Only DashStyle.Dash changes the pen, so Dot, DashDot and DashDotDot lines
                    ' come out solid here. DevExpress draws each of those patterns.
                    If c.LineStyle.DashStyle = DashStyle.Dash Then pen.DashStyle = Drawing2D.DashStyle.Dash
                    g.DrawLine(pen, plot.Left, y, plot.Right, y)
                End Using
                If c.Title.Visible AndAlso Not String.IsNullOrEmpty(c.Title.Text) Then
                    Dim f = If(c.Title.Font, Font)
                    Dim size = g.MeasureString(c.Title.Text, f)
                    Dim x = If(c.Title.Alignment = ConstantLineTitleAlignment.Far, plot.Right - size.Width - 2, plot.Left + 2)
                    Using b As New SolidBrush(c.Title.TextColor)
                        g.DrawString(c.Title.Text, f, b, x, If(c.Title.ShowBelowLine, y + 1, y - size.Height - 1))
                    End Using
                End If
            Next

            Dim legendX As Single = plot.Left
            For i = 0 To lines.Count - 1
                Dim color = Palette(i Mod Palette.Length)
                If TypeOf _series(i).View Is LineSeriesView Then
                    Dim pts = lines(i).OrderBy(Function(p) p.X).Select(toScreen).ToArray()
                    Using pen As New Pen(color, 2)
                        If pts.Length > 1 Then g.DrawLines(pen, pts)
                        For Each p In pts
                            g.FillEllipse(New SolidBrush(color), p.X - 3, p.Y - 3, 6, 6)
                        Next
                    End Using
                Else
                    ' Any other view (a pie, a bar): a bar a point, side by side, its argument and value above it.
                    Dim slot = plot.Width / CSng(Math.Max(1, lines(i).Count))
                    Dim zero = toScreen(New PointF(minX, 0)).Y
                    For k = 0 To lines(i).Count - 1
                        Dim barTop = toScreen(lines(i)(k)).Y
                        Dim bar = RectangleF.FromLTRB(plot.Left + (k + 0.15F) * slot, Math.Min(barTop, zero), plot.Left + (k + 0.85F) * slot, Math.Max(barTop, zero))
                        g.FillRectangle(New SolidBrush(color), bar)
                        g.DrawString(String.Format("{0} ({1:0.##})", arguments(i)(k), lines(i)(k).Y), Font, Brushes.Black, bar.Left, Math.Max(plot.Top + 1, bar.Top - Font.Height))
                    Next
                End If
                ' AlignmentHorizontal and AlignmentVertical are not read here, so the names always
                ' run in one row under the plot. DevExpress places the legend by those settings.
                If Legend.Visible Then
                    Dim name = If(_series(i).LegendText, _series(i).Name)
                    Using b As New SolidBrush(color)
                        g.DrawString(name, Font, b, legendX, plot.Bottom + 4)
                    End Using
                    legendX += g.MeasureString(name, Font).Width + 12
                End If
            Next
        End Sub
    End Class
End Namespace
