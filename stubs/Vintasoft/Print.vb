' Stand-in for Vintasoft Imaging's printing: a print document that asks for the image to print and prints
' it with its annotations, fitted within the page's margins.
Imports System.Drawing
Imports System.Drawing.Printing

Namespace Vintasoft.Imaging.Print

    Public Enum PrintScaleMode
        OriginalWidth
    End Enum

    Public Class PrintImageEventArgs
        Inherits EventArgs
        Public Property Image As VintasoftImage
    End Class

    Public Class ImagePrintDocument
        Inherits PrintDocument

        Public Property Center As Boolean
        Public Property ImageMargin As Integer
        Public Property PrintScaleMode As PrintScaleMode

        ''' <summary>Raised for each page: the handler gives the image to print.</summary>
        Public Event PrintImage As EventHandler(Of PrintImageEventArgs)

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Dim args As New PrintImageEventArgs
            RaiseEvent PrintImage(Me, args)
            e.HasMorePages = False
            If args.Image Is Nothing Then Return
            Dim bitmap As Bitmap = args.Image.Bitmap
            Dim area As Rectangle = e.MarginBounds
            Dim s As Single = Math.Min(area.Width / CSng(bitmap.Width), area.Height / CSng(bitmap.Height))
            e.Graphics.TranslateTransform(area.X, area.Y)
            e.Graphics.ScaleTransform(s, s)
            args.Image.Draw(e.Graphics)
        End Sub
    End Class

End Namespace
