' Stand-in for DevExpress.XtraBars.Alerter: an AlertControl shows its caption and text in a small window near the
' owner form's lower right corner that closes itself after a few seconds; a click on it raises AlertClick, one on
' one of its buttons ButtonClick; BeforeFormShow may move it first.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraBars.Alerter
    Public Class AlertInfo
        Public Sub New(ByVal caption As String, ByVal text As String)
            Me.Caption = caption
            Me.Text = text
        End Sub

        Public Property Caption As String
        Public Property Text As String
        Public Property Tag As Object
    End Class

    Public Class AlertClickEventArgs
        Inherits EventArgs
        Public Sub New(ByVal info As AlertInfo)
            Me.Info = info
        End Sub
        Public ReadOnly Property Info As AlertInfo
    End Class

    Public Class AlertFormClosingEventArgs
        Inherits EventArgs
        Public Sub New(ByVal info As AlertInfo)
            Me.Info = info
        End Sub
        Public ReadOnly Property Info As AlertInfo
    End Class

    Public Class AlertButton
        Public Sub New()
        End Sub

        Public Sub New(ByVal image As Image)
            Me.Image = image
        End Sub

        Public Property Name As String
        Public Property Hint As String
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property Style As Integer
        Public Property Visible As Boolean = True
    End Class

    Public Class AlertFormEventArgs
        Inherits EventArgs
        Public Sub New(ByVal form As Form, ByVal info As AlertInfo)
            AlertForm = form
            Me.Info = info
            Location = form.Location
        End Sub
        Public ReadOnly Property AlertForm As Form
        Public ReadOnly Property Info As AlertInfo
        Public Property Location As Point
    End Class

    Public Delegate Sub AlertFormEventHandler(ByVal sender As Object, ByVal e As AlertFormEventArgs)

    Public Class AlertButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of AlertButton)

        Public Sub AddRange(ByVal buttons As AlertButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub
    End Class

    Public Class AlertButtonClickEventArgs
        Inherits EventArgs
        Public Sub New(ByVal button As AlertButton, ByVal info As AlertInfo, ByVal form As Form)
            Me.Button = button
            Me.Info = info
            AlertForm = form
        End Sub
        Public ReadOnly Property Button As AlertButton
        Public ReadOnly Property Info As AlertInfo
        Public ReadOnly Property AlertForm As Form

        Public ReadOnly Property ButtonName As String
            Get
                Return If(Button.Name, "")
            End Get
        End Property
    End Class

    Public Delegate Sub AlertButtonClickEventHandler(ByVal sender As Object, ByVal e As AlertButtonClickEventArgs)
    Public Delegate Sub AlertClickEventHandler(ByVal sender As Object, ByVal e As AlertClickEventArgs)
    Public Delegate Sub AlertFormClosingEventHandler(ByVal sender As Object, ByVal e As AlertFormClosingEventArgs)

    ' How an alert window comes into view (a plain setting: it simply appears).
    Public Enum AlertFormShowingEffect
        FadeIn
        SlideHorizontal
        SlideVertical
        MoveHorizontal
        MoveVertical
    End Enum

    Public Class AlertControl
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub

        Public Property AutoFormDelay As Integer = 7000
        Public Property ShowPinButton As Boolean = True
        Public Property ShowCloseButton As Boolean = True
        ''' <summary>
        ''' AllowHtmlText is only a stored setting in this stub: the label shows the text as
        ''' written, tags included, while DevExpress renders the HTML tags when this is true.
        ''' </summary>
        Public Property AllowHtmlText As Boolean
        Public Property FormMaxCount As Integer
        Public Property FormShowingEffect As AlertFormShowingEffect
        Public Property AutoHeight As Boolean
        Public Property PopupMenu As Object
        Public ReadOnly Property AppearanceCaption As New Utils.AppearanceObject()
        Public ReadOnly Property AppearanceText As New Utils.AppearanceObject()
        Public Event AlertClick As AlertClickEventHandler
        Public Event FormClosing As AlertFormClosingEventHandler
        Public Event ButtonClick As AlertButtonClickEventHandler
        Public Event BeforeFormShow As AlertFormEventHandler
        Public ReadOnly Property Buttons As New AlertButtonCollection()
        Public Property Images As Object

        Public Sub Show(ByVal owner As Form, ByVal caption As String, ByVal text As String)
            Show(owner, New AlertInfo(caption, text))
        End Sub

        ''' <summary>
        ''' The image is dropped in this stub, so the window shows only the caption and text;
        ''' DevExpress shows the image in the alert.
        ''' </summary>
        Public Sub Show(ByVal owner As Form, ByVal caption As String, ByVal text As String, ByVal image As Image)
            Show(owner, New AlertInfo(caption, text))
        End Sub

        ''' <summary>
        ''' The hot-tracked text and the image are both dropped in this stub, while DevExpress shows
        ''' them in the alert.
        ''' </summary>
        Public Sub Show(ByVal owner As Form, ByVal caption As String, ByVal text As String, ByVal hotTrackedText As String, ByVal image As Image)
            Show(owner, New AlertInfo(caption, text))
        End Sub

        Public Sub Show(ByVal owner As Form, ByVal info As AlertInfo)
            Dim window As New Form() With {.Text = info.Caption, .FormBorderStyle = FormBorderStyle.FixedToolWindow, .ShowInTaskbar = False,
                                           .StartPosition = FormStartPosition.Manual, .Size = New Size(260, 110), .TopMost = True}
            Dim label As New Label() With {.Text = info.Text, .Dock = DockStyle.Fill}
            window.Controls.Add(label)
            Dim area = Screen.FromControl(If(owner, window)).WorkingArea
            window.Location = New Point(area.Right - window.Width - 8, area.Bottom - window.Height - 8)
            AddHandler label.Click, Sub() RaiseEvent AlertClick(Me, New AlertClickEventArgs(info))
            Dim strip As New FlowLayoutPanel() With {.Dock = DockStyle.Bottom, .Height = 28}
            For Each b In Buttons.Where(Function(x) x.Visible)
                Dim button As New Button() With {.Image = b.Image, .Text = If(b.Image Is Nothing, b.Hint, ""), .Size = New Size(If(b.Image Is Nothing, 90, 26), 24)}
                Dim alertButton = b
                AddHandler button.Click, Sub() RaiseEvent ButtonClick(Me, New AlertButtonClickEventArgs(alertButton, info, window))
                strip.Controls.Add(button)
            Next
            If strip.Controls.Count > 0 Then window.Controls.Add(strip)
            Dim before As New AlertFormEventArgs(window, info)
            RaiseEvent BeforeFormShow(Me, before)
            window.Location = before.Location
            AddHandler window.FormClosing, Sub() RaiseEvent FormClosing(Me, New AlertFormClosingEventArgs(info))
            Dim timer As New Timer() With {.Interval = Math.Max(1, AutoFormDelay)}
            AddHandler timer.Tick, Sub()
                                       timer.Dispose()
                                       window.Close()
                                   End Sub
            timer.Start()
            window.Show(owner)
        End Sub
    End Class
End Namespace
