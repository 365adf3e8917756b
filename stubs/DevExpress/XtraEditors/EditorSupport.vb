' Stand-in for DevExpress.XtraEditors: the error icons and tool tips that the editors show, shared by all of them.
Imports System.Windows.Forms

Namespace DevExpress.XtraEditors
    Friend Module EditorSupport
        Private ReadOnly Errors As New ErrorProvider With {.BlinkStyle = ErrorBlinkStyle.NeverBlink}
        Private ReadOnly Tips As New ToolTip

        Friend Function GetErrorText(ByVal editor As Control) As String
            Return Errors.GetError(editor)
        End Function

        Friend Sub SetErrorText(ByVal editor As Control, ByVal text As String)
            Errors.SetError(editor, text)
        End Sub

        Friend Function GetToolTip(ByVal editor As Control) As String
            Return Tips.GetToolTip(editor)
        End Function

        Friend Sub SetToolTip(ByVal editor As Control, ByVal text As String)
            Tips.SetToolTip(editor, text)
        End Sub

        ' The value an editor holds for an empty one (Nothing and DBNull both count as empty).
        Friend Function IsEmpty(ByVal value As Object) As Boolean
            Return value Is Nothing OrElse IsDBNull(value) OrElse (TypeOf value Is String AndAlso CStr(value) = "")
        End Function
    End Module
End Namespace
