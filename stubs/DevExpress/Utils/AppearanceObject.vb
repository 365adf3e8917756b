' Stand-in for DevExpress.Utils appearance types: plain properties that the controls hold; only LabelControl paints from them.
Imports System.Drawing

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Enum Locations
        [Default]
        Left
        Top
        Right
        Bottom
    End Enum

    Public Class OptionsColumnLayout
        Public Property StoreAllOptions As Boolean
        Public Property StoreAppearance As Boolean
    End Class

    Public Class OptionsLayoutGrid
        Public ReadOnly Property Columns As New OptionsColumnLayout
        Public Property StoreAllOptions As Boolean
        Public Property StoreAppearance As Boolean
    End Class

    Public Class LayoutUpgadeEventArgs
        Inherits EventArgs

        Public Sub New(ByVal previousVersion As String)
            Me.PreviousVersion = previousVersion
        End Sub

        Public ReadOnly Property PreviousVersion As String
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseImage As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseBorderColor As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap

        ' The alignment as a StringFormat, centred vertically.
        Public Function GetStringFormat() As StringFormat
            ' Vertical alignment is always centred, and VAlignment, WordWrap, HotkeyPrefix and
            ' Trimming are ignored, unlike DevExpress, whose text options shape the format from
            ' all of them; Default and Near both give Near.
            Return New StringFormat With {.LineAlignment = StringAlignment.Center, .Alignment = If(HAlignment = HorzAlignment.Center, StringAlignment.Center, If(HAlignment = HorzAlignment.Far, StringAlignment.Far, StringAlignment.Near))}
        End Function
        Public Property HotkeyPrefix As HKeyPrefix
        Public Property Trimming As Trimming
    End Class

    Public Class AppearanceObject
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Empty
        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property Image As Image
        Public Property ImageAlign As ContentAlignment
        Public Property GradientMode As System.Drawing.Drawing2D.LinearGradientMode
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Function GetForeBrush(ByVal cache As XtraScheduler.Drawing.GraphicsCache) As Brush
            Return cache.GetSolidBrush(If(ForeColor.IsEmpty, SystemColors.WindowText, ForeColor))
        End Function
        Public Sub DrawString(ByVal cache As XtraScheduler.Drawing.GraphicsCache, ByVal text As String, ByVal bounds As Rectangle)
            cache.DrawString(text, If(Font, System.Windows.Forms.Control.DefaultFont), GetForeBrush(cache), bounds, TextOptions.GetStringFormat())
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils.Drawing
    Public Enum ImageLayoutMode
        [Default]
        Stretch
        ZoomInside
        ZoomOutside
        Squeeze
        MiddleCenter
    End Enum
End Namespace
