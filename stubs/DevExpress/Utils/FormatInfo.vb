' Stand-in for DevExpress.Utils: display formats, key shortcuts, tool tip settings and serializable appearances (plain properties).
Imports System.Windows.Forms

Namespace DevExpress.Utils
    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum ToolTipIconType
        None
        Application
        [Error]
        Exclamation
        Information
        Question
        Warning
        WindLogo
        Hand
        Asterisk
    End Enum

    Public Enum GroupElementLocation
        [Default]
        BeforeText
        AfterText
    End Enum

    Public Enum HKeyPrefix
        [Default]
        None
        Show
        Hide
    End Enum

    Public Enum Trimming
        [Default]
        None
        Character
        Word
        EllipsisCharacter
        EllipsisWord
        EllipsisPath
    End Enum

    Public Structure PointFloat
        Public Sub New(ByVal x As Single, ByVal y As Single)
            Me.X = x
            Me.Y = y
        End Sub

        Public Property X As Single
        Public Property Y As Single
    End Structure

    Public Class DXMouseEventArgs
        Inherits MouseEventArgs

        Public Sub New(ByVal buttons As MouseButtons, ByVal clicks As Integer, ByVal x As Integer, ByVal y As Integer, ByVal delta As Integer)
            MyBase.New(buttons, clicks, x, y, delta)
        End Sub

        Public Property Handled As Boolean

        Public Shared Function GetMouseArgs(ByVal e As EventArgs) As DXMouseEventArgs
            Dim m As MouseEventArgs = TryCast(e, MouseEventArgs)
            If TypeOf e Is DXMouseEventArgs Then Return CType(e, DXMouseEventArgs)
            If m Is Nothing Then Return New DXMouseEventArgs(MouseButtons.None, 0, 0, 0, 0)
            Return New DXMouseEventArgs(m.Button, m.Clicks, m.X, m.Y, m.Delta)
        End Function
    End Class

    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""

        ' The value as this format shows it.
        Public Function GetDisplayText(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            ' FormatType is never checked, so a format string is applied even under
            ' FormatType.None, which in DevExpress shows the value unformatted; a string with "{"
            ' goes through String.Format, any other through ToString with the current culture.
            If FormatString <> "" AndAlso TypeOf value Is IFormattable Then
                Return If(FormatString.Contains("{"), String.Format(FormatString, value), CType(value, IFormattable).ToString(FormatString, Nothing))
            End If
            Return value.ToString()
        End Function
    End Class

    Public Class KeyShortcut
        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As Keys
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class
End Namespace
