' Stand-in for DevExpress.Utils.ImageCollection: a list of images held in a Windows Forms ImageList.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Utils
    ' The designer's serialized image list (kept as it is given).
    <Serializable>
    Public Class ImageCollectionStreamer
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

        Public ReadOnly Property Images As ImageList.ImageCollection
            Get
                Return List.Images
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
