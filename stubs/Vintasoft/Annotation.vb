' Stand-in for Vintasoft Annotation: a viewer that shows an image, builds line, ellipse, rectangle and text
' annotations on it with the mouse (press at one corner or end, release at the other), draws them, and
' merges them into the image's pixels.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports Vintasoft.Imaging

Namespace Vintasoft.Annotation

    Public Class AnnotationViewer
        Inherits Panel

        Private _image As VintasoftImage
        Private _pending As AnnotationBase   ' built by the next mouse press
        Private _building As AnnotationBase  ' being dragged

        Public Sub New()
            DoubleBuffered = True
            Annotations = New AnnotationDataController(Me)
            Images = New ImageCollection(Me)
        End Sub

        Public Property AnnotationsBoundingRect As Rectangle
        Public Property IsAnnotationsBoundingRectEnabled As Boolean
        Public Property MaxThreadsForRendering As Integer
        Public Property RotationAssistant As RotationAssistant
        Public Property SelectedAnnotation As AnnotationBase
        Public Property SizeMode As ImageSizeMode
        Public ReadOnly Property Annotations As AnnotationDataController
        Public ReadOnly Property Images As ImageCollection

        Public Property Image As VintasoftImage
            Get
                Return _image
            End Get
            Set(value As VintasoftImage)
                _image = value
                _building = Nothing
                Invalidate()
            End Set
        End Property

        ''' <summary>Nothing ends building annotations: the mouse then only selects.</summary>
        Public Property VisualTool As Object
            Get
                ' The getter always gives Nothing in this stub, whatever was assigned, unlike the
                ' library, where it returns the tool that is in use.
                Return Nothing
            End Get
            Set(value As Object)
                _pending = Nothing
                _building = Nothing
            End Set
        End Property

        ''' <summary>The next mouse press on the image starts this annotation.</summary>
        Public Sub BuildAnnotation(annotation As AnnotationBase)
            _pending = annotation
        End Sub

        ''' <summary>Image pixels per screen pixel is 1 / scale; the image is fitted and centred.</summary>
        Private Function FitScale(ByRef offset As PointF) As Single
            ' The image is always fitted and centred here, whatever SizeMode holds, unlike the
            ' library's viewer, which sizes the image by SizeMode.
            Dim s As Single = Math.Min(ClientSize.Width / CSng(_image.Bitmap.Width), ClientSize.Height / CSng(_image.Bitmap.Height))
            offset = New PointF((ClientSize.Width - _image.Bitmap.Width * s) / 2, (ClientSize.Height - _image.Bitmap.Height * s) / 2)
            Return s
        End Function

        Private Function ToImage(p As Point) As PointF
            Dim offset As PointF
            Dim s As Single = FitScale(offset)
            Return New PointF((p.X - offset.X) / s, (p.Y - offset.Y) / s)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If _image IsNot Nothing AndAlso _pending IsNot Nothing AndAlso e.Button = MouseButtons.Left Then
                _building = _pending
                _pending = Nothing
                _building.StartPoint = ToImage(e.Location)
                _building.EndPoint = _building.StartPoint
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If _building IsNot Nothing Then
                _building.EndPoint = ToImage(e.Location)
                Invalidate()
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If _building IsNot Nothing Then
                _building.EndPoint = ToImage(e.Location)
                _image.Annotations.Add(_building)
                _building = Nothing
                Invalidate()
            End If
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _image Is Nothing Then Return
            Dim offset As PointF
            Dim s As Single = FitScale(offset)
            e.Graphics.Clear(BackColor)
            e.Graphics.TranslateTransform(offset.X, offset.Y)
            e.Graphics.ScaleTransform(s, s)
            _image.Draw(e.Graphics)
            If _building IsNot Nothing Then _building.Draw(e.Graphics)
        End Sub
    End Class

    ''' <summary>The annotations of the viewer's images.</summary>
    Public Class AnnotationDataController
        Private ReadOnly _viewer As AnnotationViewer

        Friend Sub New(viewer As AnnotationViewer)
            _viewer = viewer
        End Sub

        Public Function GetAnnotations(image As VintasoftImage) As IList(Of AnnotationBase)
            Return image.Annotations
        End Function

        ''' <summary>Burns the annotations of the viewer's image (the viewer holds one, index 0) into its pixels.</summary>
        Public Sub MergeImageWithAnnotations(index As Integer)
            ' In this stub the index is ignored and the viewer's single Image is merged, unlike
            ' the library, which merges the image at that index.
            _viewer.Image.MergeAnnotations()
            _viewer.Invalidate()
        End Sub
    End Class

    Public Class RotationAssistant
        Public Property BackColor As Color
        Public Property SegmentBorderColor As Color
    End Class

    Public Enum LineCapStyles
        None
        Arrow
    End Enum

    Public Class AnnotationLineCap
        Public Property Style As LineCapStyles
    End Class

    ''' <summary>The pen an annotation is outlined with.</summary>
    Public Class AnnotationPen
        Public Property Width As Single = 1
        Public Property Color As Color = Color.Black
        Public Property EndCap As New AnnotationLineCap

        Friend Function CreatePen() As Pen
            Dim pen As New Pen(Color, Width)
            If EndCap.Style = LineCapStyles.Arrow Then pen.CustomEndCap = New AdjustableArrowCap(4, 4)
            Return pen
        End Function
    End Class

    ''' <summary>A shape on an image, between two points in image pixels.</summary>
    Public MustInherit Class AnnotationBase
        Implements ICloneable

        Public Property Outline As New AnnotationPen
        Public Property BackColor As Color = Color.Transparent
        Public Property ZOrder As Integer
        Friend Property StartPoint As PointF
        Friend Property EndPoint As PointF

        Friend ReadOnly Property Bounds As RectangleF
            Get
                Return RectangleF.FromLTRB(Math.Min(StartPoint.X, EndPoint.X), Math.Min(StartPoint.Y, EndPoint.Y),
                                           Math.Max(StartPoint.X, EndPoint.X), Math.Max(StartPoint.Y, EndPoint.Y))
            End Get
        End Property

        Friend MustOverride Sub Draw(g As Graphics)

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim copy = DirectCast(MemberwiseClone(), AnnotationBase)
            copy.Outline = New AnnotationPen With {.Width = Outline.Width, .Color = Outline.Color}
            copy.Outline.EndCap.Style = Outline.EndCap.Style
            Return copy
        End Function
    End Class

    Public Class LineAnnotation
        Inherits AnnotationBase

        Friend Overrides Sub Draw(g As Graphics)
            Using pen As Pen = Outline.CreatePen()
                g.DrawLine(pen, StartPoint, EndPoint)
            End Using
        End Sub
    End Class

    Public Class RectangleAnnotation
        Inherits AnnotationBase

        Public Property Symmetry As Boolean

        Friend Overrides Sub Draw(g As Graphics)
            Using brush As New SolidBrush(BackColor), pen As Pen = Outline.CreatePen()
                g.FillRectangle(brush, Bounds)
                g.DrawRectangle(pen, Bounds.X, Bounds.Y, Bounds.Width, Bounds.Height)
            End Using
        End Sub
    End Class

    Public Class EllipseAnnotation
        Inherits AnnotationBase

        Public Property Symmetry As Boolean

        Friend Overrides Sub Draw(g As Graphics)
            Using brush As New SolidBrush(BackColor), pen As Pen = Outline.CreatePen()
                g.FillEllipse(brush, Bounds)
                g.DrawEllipse(pen, Bounds)
            End Using
        End Sub
    End Class

    ''' <summary>Text written from the press point, in the outline's colour.</summary>
    Public Class TextAnnotation
        Inherits AnnotationBase

        Public Property Text As String = ""
        Public Property FontSizeDependsImageResolution As Boolean

        Friend Overrides Sub Draw(g As Graphics)
            Using font As New Font(FontFamily.GenericSansSerif, 16), brush As New SolidBrush(Outline.Color)
                g.DrawString(Text, font, brush, StartPoint)
            End Using
        End Sub
    End Class

End Namespace

' The annotation library's file filters: the program names them Imaging.Codecs.CodecsFileFilters under
' Imports Vintasoft.Annotation.
Namespace Vintasoft.Annotation.Imaging.Codecs

    Public NotInheritable Class CodecsFileFilters
        Private Sub New()
        End Sub

        ''' <summary>Sets the dialog's filter to the formats the encoders write.</summary>
        Public Shared Sub SetFiltersWithAnnotations(dialog As System.Windows.Forms.FileDialog, allFormatsFilter As Boolean)
            ' The filter is fixed in this stub, and allFormatsFilter is ignored.
            dialog.Filter = "JPEG (*.jpg;*.jpeg)|*.jpg;*.jpeg|PNG (*.png)|*.png|BMP (*.bmp)|*.bmp|TIFF (*.tif;*.tiff)|*.tif;*.tiff"
        End Sub
    End Class

End Namespace
