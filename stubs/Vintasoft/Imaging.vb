' Stand-in for Vintasoft Imaging: an image loaded from a file, with the annotations drawn on it, saved
' through System.Drawing's encoders.
Imports System.Drawing
Imports System.Drawing.Imaging

Namespace Vintasoft.Imaging

    Public NotInheritable Class ImagingGlobalSettings
        Private Sub New()
        End Sub

        ''' <summary>The terminal server's name, empty on a desktop.</summary>
        Public Shared ReadOnly Property ServerName As String = ""

        ''' <summary>Takes the library's registration; the stand-in has nothing to unlock.</summary>
        Public Shared Sub RegisterImaging(user As String, email As String, registrationCode As String)
        End Sub

        Public Shared Sub RegisterAnnotation(registrationCode As String)
        End Sub
    End Class

    Public Enum ImageSizeMode
        Fit
    End Enum

    ''' <summary>An image read from a file (the file is not held open) and the annotations on it.</summary>
    ''' <summary>The images a viewer holds: the one it shows.</summary>
    Public Class ImageCollection
        Private ReadOnly _viewer As Annotation.AnnotationViewer

        Friend Sub New(viewer As Annotation.AnnotationViewer)
            _viewer = viewer
        End Sub

        Public Sub ClearAndDisposeItems()
            If _viewer.Image IsNot Nothing Then _viewer.Image.Bitmap.Dispose()
            _viewer.Image = Nothing
        End Sub
    End Class

    Public Class VintasoftImage
        Friend ReadOnly Bitmap As Bitmap
        Friend ReadOnly Annotations As New List(Of Annotation.AnnotationBase)

        Public Sub New(fileName As String)
            Using source As Image = Image.FromFile(fileName)
                Bitmap = New Bitmap(source)
            End Using
        End Sub

        ''' <summary>True once annotations are merged into the pixels, until the image is saved.</summary>
        Public ReadOnly Property IsChanged As Boolean

        Public Sub Save(fileName As String, encoder As Codecs.Encoders.EncoderBase)
            Bitmap.Save(fileName, encoder.Format)
            _IsChanged = False
        End Sub

        ''' <summary>Draws the image and its annotations, lowest ZOrder first, in image pixels.</summary>
        Friend Sub Draw(g As Graphics)
            g.DrawImage(Bitmap, 0, 0, Bitmap.Width, Bitmap.Height)
            DrawAnnotations(g)
        End Sub

        Private Sub DrawAnnotations(g As Graphics)
            For Each shape As Annotation.AnnotationBase In Annotations.OrderBy(Function(a) a.ZOrder)
                shape.Draw(g)
            Next
        End Sub

        ''' <summary>Burns the annotations into the pixels.</summary>
        Friend Sub MergeAnnotations()
            Using g As Graphics = Graphics.FromImage(Bitmap)
                DrawAnnotations(g)
            End Using
            Annotations.Clear()
            _IsChanged = True
        End Sub
    End Class

End Namespace

Namespace Vintasoft.Imaging.Codecs.Encoders

    ''' <summary>Writes an image in one file format.</summary>
    Public Class EncoderBase
        Friend ReadOnly Format As ImageFormat

        Friend Sub New(format As ImageFormat)
            Me.Format = format
        End Sub
    End Class

    Public NotInheritable Class AvailableEncoders
        Private Sub New()
        End Sub

        Friend Shared ReadOnly Formats As New Dictionary(Of String, ImageFormat)(StringComparer.OrdinalIgnoreCase) From {
            {".jpg", ImageFormat.Jpeg}, {".jpeg", ImageFormat.Jpeg}, {".png", ImageFormat.Png},
            {".bmp", ImageFormat.Bmp}, {".tif", ImageFormat.Tiff}, {".tiff", ImageFormat.Tiff}}

        ''' <summary>The encoder for the format the file's extension names.</summary>
        Public Shared Function CreateEncoder(fileName As String) As EncoderBase
            Dim format As ImageFormat = Nothing
            If Not Formats.TryGetValue(IO.Path.GetExtension(fileName), format) Then
                Throw New NotSupportedException("No encoder for " & IO.Path.GetFileName(fileName))
            End If
            Return New EncoderBase(format)
        End Function
    End Class

End Namespace
