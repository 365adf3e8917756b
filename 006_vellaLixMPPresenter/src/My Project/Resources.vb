' The presenters' resources, which the first commit does not hold: the picture a client without one of
' their own is shown with, in its plainest form (a grey figure drawn here).
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Friend ReadOnly Property anonymous() As System.Drawing.Bitmap
            Get
                Dim picture As New System.Drawing.Bitmap(96, 96)
                Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(picture)
                    g.Clear(System.Drawing.Color.WhiteSmoke)
                    g.FillEllipse(System.Drawing.Brushes.Silver, 30, 10, 36, 36)
                    g.FillEllipse(System.Drawing.Brushes.Silver, 14, 50, 68, 70)
                End Using
                Return picture
            End Get
        End Property

    End Module

End Namespace
