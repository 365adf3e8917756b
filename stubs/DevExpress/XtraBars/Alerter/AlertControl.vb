' Stand-in for DevExpress.XtraBars.Alerter: an AlertControl shows its caption and text in a small window near the
' owner form's lower right corner that closes itself after a few seconds; a click on it raises AlertClick.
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

    Public Delegate Sub AlertClickEventHandler(ByVal sender As Object, ByVal e As AlertClickEventArgs)
    Public Delegate Sub AlertFormClosingEventHandler(ByVal sender As Object, ByVal e As AlertFormClosingEventArgs)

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
        Public Property AllowHtmlText As Boolean
        Public ReadOnly Property AppearanceCaption As New Utils.AppearanceObject()
        Public ReadOnly Property AppearanceText As New Utils.AppearanceObject()
        Public Event AlertClick As AlertClickEventHandler
        Public Event FormClosing As AlertFormClosingEventHandler

        Public Sub Show(ByVal owner As Form, ByVal caption As String, ByVal text As String)
            Show(owner, New AlertInfo(caption, text))
        End Sub

        Public Sub Show(ByVal owner As Form, ByVal caption As String, ByVal text As String, ByVal image As Image)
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
