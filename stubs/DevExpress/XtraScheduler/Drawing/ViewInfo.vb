' Stand-in for DevExpress.XtraScheduler.Drawing: what the scheduler's drawing events hand the program (an appointment's
' view info with its appearance, the images shown on it, a cache of brushes for custom drawing).
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports DevExpress.Utils

Namespace DevExpress.XtraScheduler.Drawing
    Public Class AppointmentViewInfo
        Public Sub New(ByVal apt As Appointment)
            Appointment = apt
        End Sub

        Public ReadOnly Property Appointment As Appointment
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public Property Bounds As Rectangle
    End Class

    Public Class VerticalAppointmentViewInfo
        Inherits AppointmentViewInfo

        Public Sub New(ByVal apt As Appointment)
            MyBase.New(apt)
        End Sub
    End Class

    Public Class AppointmentImageInfo
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
    End Class

    Public Class AppointmentImageInfoCollection
        Inherits Collection(Of AppointmentImageInfo)

        ' The images the program's own entries index into.
        Public Property Images As Object

        ' An entry's picture: its own, else the one at its index in Images (an ImageCollection).
        Friend Function GetImage(ByVal info As AppointmentImageInfo) As Image
            Dim collection As ImageCollection = TryCast(Images, ImageCollection)
            If info.Image IsNot Nothing OrElse collection Is Nothing OrElse info.ImageIndex < 0 OrElse info.ImageIndex >= collection.Images.Count Then Return info.Image
            Return collection.Images(info.ImageIndex)
        End Function

        ' A standard image (recurrence, exception, reminder): an entry with the type's index and no picture of its own.
        Public Sub AddStandard(ByVal type As AppointmentImageType)
            Add(New AppointmentImageInfo() With {.ImageIndex = CInt(type)})
        End Sub
    End Class

    Public Enum AppointmentImageType
        Reminder
        Recurrence
        Exception
    End Enum

    ' A time cell or all-day cell the day view draws: its interval, resource, bounds and whether it is selected.
    Public Class SelectableIntervalViewInfo
        Public Property Interval As TimeInterval
        Public Property Resource As Resource = Resource.Empty
        Public Property Bounds As Rectangle
        Public Property Selected As Boolean
    End Class

    Public Class SchedulerViewCellBase
        Inherits SelectableIntervalViewInfo

        Public ReadOnly Property Appearance As New AppearanceObject()
        Public Property ContentBounds As Rectangle
        Public Property ToolTipText As String
        ' The drawing pass's cache while the cell is drawn.
        Public Property Cache As GraphicsCache
    End Class

    Public Class TimeCell
        Inherits SchedulerViewCellBase

        Public Property IsWorkTime As Boolean
    End Class

    Public Class AllDayAreaCell
        Inherits SchedulerViewCellBase
    End Class

    ' Brushes kept for the life of one drawing pass.
    Public Class GraphicsCache
        Private ReadOnly _brushes As New Dictionary(Of Color, Brush)()

        Public Sub New(ByVal graphics As Graphics)
            Me.Graphics = graphics
        End Sub

        Public ReadOnly Property Graphics As Graphics

        Public Function GetSolidBrush(ByVal color As Color) As Brush
            Dim b As Brush = Nothing
            If Not _brushes.TryGetValue(color, b) Then
                b = New SolidBrush(color)
                _brushes(color) = b
            End If
            Return b
        End Function

        Public Function GetGradientBrush(ByVal bounds As Rectangle, ByVal color1 As Color, ByVal color2 As Color, ByVal mode As Drawing2D.LinearGradientMode) As Brush
            Return New Drawing2D.LinearGradientBrush(bounds, color1, color2, mode)
        End Function

        Public Sub FillRectangle(ByVal brush As Brush, ByVal bounds As Rectangle)
            Graphics.FillRectangle(brush, bounds)
        End Sub

        Public Sub DrawString(ByVal text As String, ByVal font As Font, ByVal brush As Brush, ByVal bounds As Rectangle, ByVal format As StringFormat)
            Graphics.DrawString(text, font, brush, bounds, format)
        End Sub
    End Class
End Namespace
