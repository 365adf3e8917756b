' Stand-in for DevExpress.Utils.ImageCollection: a list of images held in a Windows Forms ImageList.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Utils
    ' The designer's serialized image list (kept as it is given).
    <Serializable>
    Public Class ImageCollectionStreamer
    End Class

    ' An image collection's images, kept in its ImageList. The designer's serialized images (ImageStream) are not read
    ' by this stand-in, so an image the designer names that the list lacks is a blank one of the collection's size.
    Public Class Images
        Private ReadOnly _list As ImageList

        Friend Sub New(ByVal list As ImageList)
            _list = list
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Image
            Get
                Return _list.Images(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Images.Count
            End Get
        End Property

        Public Sub Add(ByVal image As Image)
            _list.Images.Add(image)
        End Sub

        Public Sub SetKeyName(ByVal index As Integer, ByVal name As String)
            Do While _list.Images.Count <= index
                _list.Images.Add(New Bitmap(_list.ImageSize.Width, _list.ImageSize.Height))
            Loop
            _list.Images.SetKeyName(index, name)
        End Sub
    End Class

    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize

        Friend ReadOnly List As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit}

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Images As Images
            Get
                Return New Images(List)
            End Get
        End Property

        Public Property ImageSize As Size
            Get
                Return List.ImageSize
            End Get
            Set(ByVal value As Size)
                List.ImageSize = value
            End Set
        End Property

        Public Property TransparentColor As Color
            Get
                Return List.TransparentColor
            End Get
            Set(ByVal value As Color)
                List.TransparentColor = value
            End Set
        End Property

        Public Property ImageStream As ImageCollectionStreamer

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
