' The licence manager's images, read from Resources.resx. The first commit holds none of the image files,
' so each is empty (Nothing) until its file is added to Resources.resx; the forms then show no picture.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MPLicenseManager.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property mp16() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("mp16"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property close_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property next_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("next_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sphere_ok_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sphere_ok_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sphere_ok_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sphere_ok_48"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EvalLeft() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EvalLeft"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
