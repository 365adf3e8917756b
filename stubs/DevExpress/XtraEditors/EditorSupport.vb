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

        ' Shows one small button inside an editor, at its right, for each visible editor button (a drop-down
        ' list's own Combo button aside); a click calls click.
        Friend Sub ShowEditorButtons(ByVal editor As Control, ByVal buttons As Controls.EditorButtonCollection, ByVal shown As List(Of Button), ByVal click As Action(Of Controls.EditorButton))
            For Each b As Button In shown
                editor.Controls.Remove(b)
                b.Dispose()
            Next
            shown.Clear()
            ' A drop-down's own arrow keeps its right edge: the other buttons stand left of it.
            Dim left As Integer = editor.ClientSize.Width - SystemInformation.VerticalScrollBarWidth - 2 - buttons.Where(Function(eb) eb.Visible AndAlso eb.Kind <> Controls.ButtonPredefines.Combo).Sum(Function(eb) If(eb.Width > 0, eb.Width, 20))
            For Each eb As Controls.EditorButton In buttons
                If Not eb.Visible OrElse (TypeOf editor Is ComboBox AndAlso eb.Kind = Controls.ButtonPredefines.Combo) Then Continue For
                Dim b As New Button With {.Text = eb.DisplayText, .Image = eb.Image, .Tag = eb, .Enabled = eb.Enabled, .Dock = DockStyle.Right, .Width = If(eb.Width > 0, eb.Width, 20), .Cursor = Cursors.Default, .TabStop = False, .FlatStyle = FlatStyle.Flat, .Padding = Padding.Empty}
                If TypeOf editor Is ComboBox Then
                    b.Dock = DockStyle.None
                    b.SetBounds(left, 0, b.Width, editor.ClientSize.Height)
                    b.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right
                    left += b.Width
                End If
                AddHandler b.Click, Sub(s, e) click(CType(CType(s, Button).Tag, Controls.EditorButton))
                shown.Add(b)
                editor.Controls.Add(b)
            Next
        End Sub

        ' The value an editor holds for an empty one (Nothing and DBNull both count as empty).
        Friend Function IsEmpty(ByVal value As Object) As Boolean
            Return value Is Nothing OrElse IsDBNull(value) OrElse (TypeOf value Is String AndAlso CStr(value) = "")
        End Function
    End Module
End Namespace
