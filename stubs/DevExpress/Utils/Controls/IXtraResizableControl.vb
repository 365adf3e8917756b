' Stand-in for DevExpress.Utils.Controls: what a user control tells a layout about its size and caption.
Namespace DevExpress.Utils.Controls
    Public Interface IXtraResizableControl
        ReadOnly Property IsCaptionVisible As Boolean
        ReadOnly Property MinSize As System.Drawing.Size
        ReadOnly Property MaxSize As System.Drawing.Size
        Event Changed As EventHandler
    End Interface

    Public Enum ExpandButtonMode
        Normal
        Inverted
    End Enum
End Namespace
