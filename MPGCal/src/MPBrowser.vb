Imports System.Windows.Forms

''' <summary>
''' The window in which the user signs in to Google and grants the calendar access.
''' </summary>
Public Class MPBrowser
    Inherits Form

    Friend WithEvents WebBrowser1 As New WebBrowser With {.Dock = DockStyle.Fill}

    Public Sub New()
        Text = "Google Calendar"
        Size = New Drawing.Size(800, 600)
        Controls.Add(WebBrowser1)
    End Sub
End Class
