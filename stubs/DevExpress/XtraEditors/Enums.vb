' Stand-in for the DevExpress.XtraEditors enums the designer code sets (layout hints only).
Namespace DevExpress.XtraEditors
    ' What a layout control or other style source offers to the editors it holds (nothing, here).
    Public Interface IStyleController
    End Interface

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Enum ImageAlignToText
        None
        LeftTop
        LeftCenter
        LeftBottom
        RightTop
        RightCenter
        RightBottom
        TopLeft
        TopCenter
        TopRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    Public Enum LineLocation
        [Default]
        Top
        Bottom
        Center
        Left
        Right
    End Enum

    Public Enum LabelLineOrientation
        [Default]
        Horizontal
        Vertical
    End Enum

    Public Enum ImageLocation
        [Default]
        TopCenter
        TopLeft
        TopRight
        MiddleCenter
        MiddleLeft
        MiddleRight
        BottomCenter
        BottomLeft
        BottomRight
    End Enum
End Namespace
